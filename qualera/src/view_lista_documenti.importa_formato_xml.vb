Imports System.Net.Mail
Imports System.Xml
Imports ixtelio
Imports System

Partial Public Class view_lista_documenti
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Procedura per l'importazione dati da file formato xml
    ''' </summary>
    Private Sub importainformatoXml(ByVal Nuovaindic As Boolean)
        ' Any exception in any file ends the whole import at the Catch below. The files after it
        ' are not read, and the success message is not shown.
        Try
            ' Nuovaindic chooses between two import modes. When False, each document keeps the
            ' letter and number found in its file. When True, the header's letter, number and
            ' annotation can be taken from the document-type record, whose counter is raised for
            ' each file and written back after a successful save. The same flag is passed
            ' unchanged to salva_xml.
            If Nuovaindic = True Then
                ' This first notice only informs the user. Nothing can be declined here, and the
                ' real choice comes with the Yes/No question in the next block.
                MsgBox("Attenzione stai importando i dati creando una nuova indicizazzione", MsgBoxStyle.Information, "DrateZo")
            End If

            ' With renumbering the user sees two warnings before the confirmation. Without it only
            ' the confirmation is asked. Answering No in either case exits before any folder is
            ' chosen.
            If Nuovaindic = True Then
                ' The second notice in renumbering mode also offers only an OK, so the user's one
                ' way out is the question that follows it.
                MsgBox("Attenzione usare questa procedura per i documenti che non sono agganciati al magazzino ed allo scadenziario dei pagamenti", MsgBoxStyle.Information, "DrateZo")
                ' risposta holds the MsgBox result as an Integer through implicit conversion. It
                ' is declared inside each branch, so each branch has its own variable.
                Dim risposta As Integer
                ' Any answer other than No lets the import go on to the folder choice.
                risposta = MsgBox("Vuoi procedere?", MsgBoxStyle.YesNo, "DrateZo")
                ' MsgBox returns a MsgBoxResult. The comparison with DialogResult.No works because
                ' both enumerations give "No" the same value.
                If risposta = DialogResult.No Then
                    Exit Sub
                End If
            Else
                ' This is the same question as in the renumbering branch, asked here with no
                ' warning before it.
                Dim risposta As Integer
                risposta = MsgBox("Vuoi procedere?", MsgBoxStyle.YesNo, "DrateZo")
                ' Returning here leaves everything as it was: no folder has been chosen and no
                ' file has been opened.
                If risposta = DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' The folder dialog is the only input of the import. Every document comes from a file
            ' directly inside the chosen folder, and nothing outside it is read.
            Dim dirfolder As New FolderBrowserDialog
            ' If the folder dialog is cancelled, nothing is imported and no message is shown.
            If dirfolder.ShowDialog = DialogResult.OK Then
                ' The DirectoryInfo is built from the path the dialog returned. The folder is
                ' listed once, before the first file is opened, so files added while the import
                ' runs are not seen.
                Dim diri As New IO.DirectoryInfo(dirfolder.SelectedPath)
                ' All files in the folder are taken, with no filter on the extension. Every file
                ' must be an XML document in the expected layout, or the import stops at the first
                ' file that is not.
                Dim elencofile() As IO.FileInfo = diri.GetFiles
                ' filex is declared before the loop and used as the For Each control variable.
                Dim filex As IO.FileInfo
                ' Documents whose save returned False, so they are not in the database.
                Dim non_salvati As Integer = 0
                ' Each pass handles one file from start to finish: read it, build the header,
                ' rows, VAT summary and due dates, save them, and then update the counter. An
                ' exception inside a pass does not move on to the next file. Files handled before
                ' it stay saved, and files after it are not touched. GetFiles gives no guaranteed
                ' order, and with renumbering the numbers handed out follow the order in which
                ' files are visited.
                For Each filex In elencofile
                    ' A new DataSet is used for each file. ReadXml into a DataSet that already
                    ' held tables would add the new rows to them, and Rows(0) would still point at
                    ' the previous file's header.
                    Dim set1 As New DataSet
                    ' The reader feeds ReadXml directly and is closed by hand at the end of the
                    ' pass.
                    Dim xmlFile As XmlReader
                    ' The path is built from the chosen folder and the file name, which gives the
                    ' same file as filex.FullName.
                    xmlFile = XmlReader.Create(dirfolder.SelectedPath & "/" & filex.Name, New XmlReaderSettings())
                    ' DataSet reads the XML schema 
                    ' from the beginning of the XML document.
                    set1.ReadXml(xmlFile)
                    ' The header is built from scratch for each file. Each assignment converts the
                    ' DataRow's Object value to the property's type at run time. A value that
                    ' cannot be converted, such as DBNull going into a String property, raises an
                    ' exception and ends the import.
                    Dim testata As New tabella_testata_documenti
                    ' Inside this With block every leading dot refers to a property of testata.
                    With testata

                        ' Only the first row of testata_documenti is read, so each file holds one
                        ' document. If that table is missing or has no rows, an exception ends the
                        ' whole import.
                        .id_testata = set1.Tables("testata_documenti").Rows(0).Item("id_testata")
                        ' Numeric header fields are assigned only when IsNumeric accepts them. An
                        ' empty or non-numeric value leaves the property as the newly built
                        ' tabella_testata_documenti holds it. In the row table such values are set
                        ' to 0 instead.
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fk_tipodocumento")) = True Then
                            ' fk_tipodoc is the value the renumbering block uses to find the
                            ' document-type record. A missing or non-numeric fk_tipodocumento
                            ' therefore changes which record that block reads.
                            .fk_tipodoc = set1.Tables("testata_documenti").Rows(0).Item("fk_tipodocumento")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fk_anagrafica")) = True Then
                            ' The fk_anagrafica key is copied as the file gives it. Nothing in
                            ' this method matches it against existing records.
                            .fk_anagrafica = set1.Tables("testata_documenti").Rows(0).Item("fk_anagrafica")
                        End If
                        ' Unguarded Item reads require the column to exist in the file. A missing
                        ' column raises an exception that stops the loop at this file.
                        .denominazione = set1.Tables("testata_documenti").Rows(0).Item("denominazione")
                        ' The name, code, address and tax-id fields are straight copies of the
                        ' file's values.
                        .codice = set1.Tables("testata_documenti").Rows(0).Item("codice")
                        .indirizzo = set1.Tables("testata_documenti").Rows(0).Item("indirizzo")
                        .cap = set1.Tables("testata_documenti").Rows(0).Item("cap")
                        .citta = set1.Tables("testata_documenti").Rows(0).Item("citta")
                        .prov = set1.Tables("testata_documenti").Rows(0).Item("prov")
                        .partita_iva = set1.Tables("testata_documenti").Rows(0).Item("partita_iva")
                        .codice_fiscale = set1.Tables("testata_documenti").Rows(0).Item("codice_fiscale")
                        ' The file's columns carry a dest_ prefix while the properties use a _dest
                        ' suffix. The two sides of each pair must be kept matched by hand whenever
                        ' either name changes.
                        .denominazione_dest = set1.Tables("testata_documenti").Rows(0).Item("dest_denominazione")
                        .indirizzo_dest = set1.Tables("testata_documenti").Rows(0).Item("dest_indirizzo")
                        .cap_dest = set1.Tables("testata_documenti").Rows(0).Item("dest_cap")
                        .citta_dest = set1.Tables("testata_documenti").Rows(0).Item("dest_citta")
                        .prov_dest = set1.Tables("testata_documenti").Rows(0).Item("dest_prov")

                        ' fk_listino and fk_agente follow the guarded key pattern: copied when
                        ' numeric, left as the new object holds them otherwise, and never
                        ' remapped.
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fk_listino")) = True Then
                            .fk_listino = set1.Tables("testata_documenti").Rows(0).Item("fk_listino")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fk_agente")) = True Then
                            .fk_agente = set1.Tables("testata_documenti").Rows(0).Item("fk_agente")
                        End If
                        ' data_documento is copied with no check. If the property is a Date, a
                        ' text date from the file is read under the current culture's rules, just
                        ' as the decimal fields below rely on that culture's separator.
                        .data_documento = set1.Tables("testata_documenti").Rows(0).Item("data_documento")
                        ' Without renumbering, the number and letter read here are the ones saved.
                        ' With renumbering they are overwritten by the block after the header.
                        .numero_documento = set1.Tables("testata_documenti").Rows(0).Item("numero_documento")
                        ' lettera is copied from the file. In renumbering mode it is among the
                        ' fields overwritten after the header is built.
                        .lettera = set1.Tables("testata_documenti").Rows(0).Item("lettera")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("totale_imponibile")) = True Then
                            ' The file stores decimals with a dot. Replacing it with a comma lets
                            ' the implicit string-to-number conversion read the value under a
                            ' culture whose decimal separator is the comma. Example: "12.50"
                            ' becomes "12,50", which is 12.5 there. The result therefore depends
                            ' on the current culture of the process.
                            .totale_imponibile = Replace(set1.Tables("testata_documenti").Rows(0).Item("totale_imponibile"), ".", ",")
                        End If
                        ' This uses the same guard and dot-to-comma step as totale_imponibile. A
                        ' non-numeric totale_iva leaves the property as the new object holds it,
                        ' rather than setting it to 0.
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("totale_iva")) = True Then
                            .totale_iva = Replace(set1.Tables("testata_documenti").Rows(0).Item("totale_iva"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("spese_incasso")) = True Then
                            .spese_incasso = Replace(set1.Tables("testata_documenti").Rows(0).Item("spese_incasso"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("spese_trasporto")) = True Then
                            .spese_trasporto = Replace(set1.Tables("testata_documenti").Rows(0).Item("spese_trasporto"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("bolli")) = True Then
                            .bolli = Replace(set1.Tables("testata_documenti").Rows(0).Item("bolli"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("totale_documento")) = True Then
                            .totale_documento = Replace(set1.Tables("testata_documenti").Rows(0).Item("totale_documento"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("importo_pagato")) = True Then
                            .importo_pagato = Replace(set1.Tables("testata_documenti").Rows(0).Item("importo_pagato"), ".", ",")
                        End If
                        ' abbuono is copied without the IsNumeric guard or the dot-to-comma step
                        ' that the neighbouring amounts get, so its text goes through the implicit
                        ' conversion exactly as stored.
                        .abbuono = set1.Tables("testata_documenti").Rows(0).Item("abbuono")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("residuo_dapagare")) = True Then
                            .residuo_da_pagare = Replace(set1.Tables("testata_documenti").Rows(0).Item("residuo_dapagare"), ".", ",")
                        End If
                        ' The keys from fk_banca through fk_aspetto all follow one pattern: copied
                        ' only when numeric, left unchanged otherwise, and kept at the source
                        ' database's values.
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fk_banca")) = True Then
                            .fk_banca = set1.Tables("testata_documenti").Rows(0).Item("fk_banca")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fk_pagamento")) = True Then
                            .fk_pagamento = set1.Tables("testata_documenti").Rows(0).Item("fk_pagamento")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fk_causale")) = True Then
                            .fk_causale = set1.Tables("testata_documenti").Rows(0).Item("fk_causale")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fk_trasporto")) = True Then
                            .fk_trasporto = set1.Tables("testata_documenti").Rows(0).Item("fk_trasporto")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fk_porto")) = True Then
                            .fk_porto = set1.Tables("testata_documenti").Rows(0).Item("fk_porto")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fk_aspetto")) = True Then
                            .fk_aspetto = set1.Tables("testata_documenti").Rows(0).Item("fk_aspetto")
                        End If
                        ' annotazioni1 ends the first group of header columns. The group after the
                        ' marker below is read the same way, and its unguarded columns are
                        ' required just as strictly.
                        .annotazioni1 = set1.Tables("testata_documenti").Rows(0).Item("annotazioni1")

                        '*****************************CAMPI AGGIUNTIVI*****************************************************'

                        .anno = set1.Tables("testata_documenti").Rows(0).Item("anno")
                        ' sconto_fattura is copied as read, with no numeric check and no separator
                        ' change.
                        .sconto_fattura = set1.Tables("testata_documenti").Rows(0).Item("sconto_fattura")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("totale")) = True Then
                            .totale = Replace(set1.Tables("testata_documenti").Rows(0).Item("totale"), ".", ",")
                        End If
                        ' The dataora column fills data_ora with no check. Like data_documento,
                        ' its value must convert to the property's type.
                        .data_ora = set1.Tables("testata_documenti").Rows(0).Item("dataora")
                        ' tot_colli gets the same dot-to-comma treatment as the amounts, so a
                        ' value of 3.0 in the file becomes 3,0 before conversion.
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("tot_colli")) = True Then
                            .totale_colli = Replace(set1.Tables("testata_documenti").Rows(0).Item("tot_colli"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("tot_peso")) = True Then
                            .totale_peso = Replace(set1.Tables("testata_documenti").Rows(0).Item("tot_peso"), ".", ",")
                        End If
                        ' This annotation is replaced by the document type's annotation whenever
                        ' renumbering runs and a counter or disabled numbering is applied.
                        .annotazione_documento = set1.Tables("testata_documenti").Rows(0).Item("annotazione_doc")
                        ' Only the document annotation above can be replaced later by renumbering.
                        ' annotazione_anagrafica always keeps the file's text.
                        .annotazione_anagrafica = set1.Tables("testata_documenti").Rows(0).Item("annotazione_anag")
                        .dati_trasportatore = set1.Tables("testata_documenti").Rows(0).Item("dati_trasportatore")
                        ' Column and property names differ here: rimorchio fills targa_rimorchio
                        ' and motrice fills targa_motrice. A search by property name will not find
                        ' the file's column.
                        .targa_rimorchio = set1.Tables("testata_documenti").Rows(0).Item("rimorchio")
                        .targa_motrice = set1.Tables("testata_documenti").Rows(0).Item("motrice")
                        .allega = set1.Tables("testata_documenti").Rows(0).Item("allega")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fk_registro")) = True Then
                            .fk_registro = set1.Tables("testata_documenti").Rows(0).Item("fk_registro")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fk_magazzino")) = True Then
                            .fk_magazzino = set1.Tables("testata_documenti").Rows(0).Item("fk_magazzino")
                        End If
                        .data_operazione = set1.Tables("testata_documenti").Rows(0).Item("data_operazione")
                        ' usa_di and pagato are copied with no check. pagato comes from the file,
                        ' and nothing in this method recomputes it from the due dates read further
                        ' down.
                        .usa_di = set1.Tables("testata_documenti").Rows(0).Item("usadi")
                        .pagato = set1.Tables("testata_documenti").Rows(0).Item("pagato")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("pspedana")) = True Then
                            .peso_pedana = Replace(set1.Tables("testata_documenti").Rows(0).Item("pspedana"), ".", ",")
                        End If
                        ' nzdst fills nazione_destinazione. From here on the short column names
                        ' follow the file layout, not the property names, so each pairing has to
                        ' be read off its own line.
                        .nazione_destinazione = set1.Tables("testata_documenti").Rows(0).Item("nzdst")
                        .posizione = set1.Tables("testata_documenti").Rows(0).Item("posizione")
                        .trasbordo = set1.Tables("testata_documenti").Rows(0).Item("trasbordo")
                        ' scimp reaches sconto_importo with no check, unlike the guarded amounts
                        ' around it.
                        .sconto_importo = set1.Tables("testata_documenti").Rows(0).Item("scimp")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("ritena")) = True Then
                            .ritenuta_enasarco = Replace(set1.Tables("testata_documenti").Rows(0).Item("ritena"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("ritacc")) = True Then
                            .ritenuta_acconto = Replace(set1.Tables("testata_documenti").Rows(0).Item("ritacc"), ".", ",")
                        End If
                        ' ritpag is copied as read, without the numeric guard that ritena and
                        ' ritacc get just above.
                        .ritenuta_pagata = set1.Tables("testata_documenti").Rows(0).Item("ritpag")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("utile")) = True Then
                            .utile = Replace(set1.Tables("testata_documenti").Rows(0).Item("utile"), ".", ",")
                        End If
                        ' noteddt is a text copy. The guarded profit and purchase fields that
                        ' follow all get the dot-to-comma step.
                        .note_ddt = set1.Tables("testata_documenti").Rows(0).Item("noteddt")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("utile_cedi")) = True Then
                            .utile_cedi = Replace(set1.Tables("testata_documenti").Rows(0).Item("utile_cedi"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("utilelist")) = True Then
                            .utile_listino = Replace(set1.Tables("testata_documenti").Rows(0).Item("utilelist"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("utileperclist")) = True Then
                            .utile_percentuale_listino = Replace(set1.Tables("testata_documenti").Rows(0).Item("utileperclist"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("totacqlist")) = True Then
                            .totale_acquisto_listino = Replace(set1.Tables("testata_documenti").Rows(0).Item("totacqlist"), ".", ",")
                        End If
                        ' The electronic invoice name and state are taken from the file as stored,
                        ' so an imported document carries the state it had in the source.
                        .nome_fattura_elettronica = set1.Tables("testata_documenti").Rows(0).Item("nomefe")
                        .stato_fattura_elettronica = set1.Tables("testata_documenti").Rows(0).Item("statofe")
                        .tipo_fatturato = set1.Tables("testata_documenti").Rows(0).Item("tipofatt")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("totaqc_1")) = True Then
                            .totale_acquisto = Replace(set1.Tables("testata_documenti").Rows(0).Item("totaqc_1"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("utileperc")) = True Then
                            .utile_in_percentuale = Replace(set1.Tables("testata_documenti").Rows(0).Item("utileperc"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("totsc_1")) = True Then
                            .totale_sconto = Replace(set1.Tables("testata_documenti").Rows(0).Item("totsc_1"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("totra_1")) = True Then
                            .totale_ritenuta_acconto = Replace(set1.Tables("testata_documenti").Rows(0).Item("totra_1"), ".", ",")
                        End If
                        .rifordine = set1.Tables("testata_documenti").Rows(0).Item("riford")
                        ' inviatasdi is also copied as is, so the sent flag of the imported
                        ' document is whatever the file says.
                        .inviata_sdi = set1.Tables("testata_documenti").Rows(0).Item("inviatasdi")
                        .annotazione_per_contratto = set1.Tables("testata_documenti").Rows(0).Item("annotazionicontratto")
                        ' attive and passive are copied into solo_attive and solo_passive with no
                        ' check.
                        .solo_attive = set1.Tables("testata_documenti").Rows(0).Item("attive")
                        .solo_passive = set1.Tables("testata_documenti").Rows(0).Item("passive")
                        .stampa_riferimenti_ddt = set1.Tables("testata_documenti").Rows(0).Item("stampaddt")
                        ' The value is copied through as it stands; the other text fields are
                        ' copied with no check at all.
                        If Not IsNothing(set1.Tables("testata_documenti").Rows(0).Item("ntcmr")) Then
                            .descrizione_cmr = set1.Tables("testata_documenti").Rows(0).Item("ntcmr")
                        End If
                        ' In the ritenuta group, tiporitenuta and codcauspag are unchecked text,
                        ' while the two percentages are guarded and get the separator change.
                        .tipo_ritenuta = set1.Tables("testata_documenti").Rows(0).Item("tiporitenuta")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("percsuimp")) = True Then
                            .percentuale_imponibile_ritenuta = Replace(set1.Tables("testata_documenti").Rows(0).Item("percsuimp"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("percaliqtrit")) = True Then
                            .percentuale_calcolo_aliquota_ritenuta = Replace(set1.Tables("testata_documenti").Rows(0).Item("percaliqtrit"), ".", ",")
                        End If
                        .codice_causale_pagamento_ritenuta = set1.Tables("testata_documenti").Rows(0).Item("codcauspag")
                        ' In the cassa group, tipocassa, rifammcassa and codiva_1 are unchecked
                        ' text, fkivacassa is a guarded key, and perciva_1 and perccassa are
                        ' guarded decimals.
                        .tipo_cassa = set1.Tables("testata_documenti").Rows(0).Item("tipocassa")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fkivacassa")) = True Then
                            .fk_ivacassa = set1.Tables("testata_documenti").Rows(0).Item("fkivacassa")
                        End If
                        .rif_normativo_cassa = set1.Tables("testata_documenti").Rows(0).Item("rifammcassa")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("perciva_1")) = True Then
                            .percentuale_iva_cassa = Replace(set1.Tables("testata_documenti").Rows(0).Item("perciva_1"), ".", ",")
                        End If
                        .codiva_cassa = set1.Tables("testata_documenti").Rows(0).Item("codiva_1")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("perccassa")) = True Then
                            .percentuale_cassa = Replace(set1.Tables("testata_documenti").Rows(0).Item("perccassa"), ".", ",")
                        End If
                        ' The enasarco percentage and total are guarded decimals, converted the
                        ' same way as the header amounts.
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("percenasarco")) = True Then
                            .percentuale_enasarco = Replace(set1.Tables("testata_documenti").Rows(0).Item("percenasarco"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("totaleenasarco")) = True Then
                            .totale_enasarco = Replace(set1.Tables("testata_documenti").Rows(0).Item("totaleenasarco"), ".", ",")
                        End If
                        ' fktestatafd is a header id taken from the file. Nothing in this method
                        ' maps it to an id in the target database, so the link keeps the file's
                        ' value.
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fktestatafd")) = True Then
                            .fk_testatata_fattura_differita = set1.Tables("testata_documenti").Rows(0).Item("fktestatafd")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("annofd")) = True Then
                            .anno_fatturadifferita = set1.Tables("testata_documenti").Rows(0).Item("annofd")
                        End If
                        ' contattitel is copied with no check.
                        .contatti_telefonici = set1.Tables("testata_documenti").Rows(0).Item("contattitel")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fktrasp")) = True Then
                            .fk_trasportatore = set1.Tables("testata_documenti").Rows(0).Item("fktrasp")
                        End If
                        .denominazione_trasportatore = set1.Tables("testata_documenti").Rows(0).Item("dstrasp")
                        ' The pallet totals totalepedane, pedanedate1 and pedanerese1 are guarded
                        ' decimals.
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("totalepedane")) = True Then
                            .totale_pedane = Replace(set1.Tables("testata_documenti").Rows(0).Item("totalepedane"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("pedanedate1")) = True Then
                            .pedane_date = Replace(set1.Tables("testata_documenti").Rows(0).Item("pedanedate1"), ".", ",")
                        End If
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("pedanerese1")) = True Then
                            .pedane_rese = Replace(set1.Tables("testata_documenti").Rows(0).Item("pedanerese1"), ".", ",")
                        End If
                        ' fkfondoprov is a guarded key. Its description dsfondoprov on the next
                        ' line is an unchecked copy, so the two are not checked against each
                        ' other.
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("fkfondoprov")) = True Then
                            .fk_fondo_provenienza = set1.Tables("testata_documenti").Rows(0).Item("fkfondoprov")
                        End If
                        .descrizione_fondo = set1.Tables("testata_documenti").Rows(0).Item("dsfondoprov")
                        ' blmag, noimballi and nolotti are flags copied with no check.
                        .blocca_eliminazione_magazzino = set1.Tables("testata_documenti").Rows(0).Item("blmag")
                        .no_stampa_imballi = set1.Tables("testata_documenti").Rows(0).Item("noimballi")
                        .no_stampa_lotti = set1.Tables("testata_documenti").Rows(0).Item("nolotti")
                        ' idprot and dataprot keep the protocol values found in the file.
                        .id_protocollo = set1.Tables("testata_documenti").Rows(0).Item("idprot")
                        .data_protocollo = set1.Tables("testata_documenti").Rows(0).Item("dataprot")
                        .cessione_committente = set1.Tables("testata_documenti").Rows(0).Item("cc1")
                        .stampa_articolo_autofatture = set1.Tables("testata_documenti").Rows(0).Item("artagric2")
                        If IsNumeric(set1.Tables("testata_documenti").Rows(0).Item("impcassa2")) = True Then
                            .imponibile_cassa = Replace(set1.Tables("testata_documenti").Rows(0).Item("impcassa2"), ".", ",")
                        End If
                        ' trasp2, lpz and notfe are unchecked text copies.
                        .trasportatore2 = set1.Tables("testata_documenti").Rows(0).Item("trasp2")
                        .luogo_di_partenza = set1.Tables("testata_documenti").Rows(0).Item("lpz")
                        .notfiche_fattura_elettronica = set1.Tables("testata_documenti").Rows(0).Item("notfe")
                        ' esgiva is the last header column read. A new header column has to be
                        ' added in this block, and if it is numeric it needs the same guard as the
                        ' others.
                        .esigibilita_iva = set1.Tables("testata_documenti").Rows(0).Item("esgiva")

                    End With

                    ' A new document-type object and manager are created for each file, so no
                    ' counter value carries over from one file to the next in memory.
                    Dim tipodoc As New tabella_tipo_documenti
                    ' This manager is built with stringa_di_connesione. It serves both the lookup
                    ' below and the counter write-back after the save, so both use that connection
                    ' string.
                    Dim managertipodoc As New manager_tabella_tipo_documenti(stringa_di_connesione)
                    ' Without renumbering this whole block is skipped. tipodoc then stays a new,
                    ' empty object and is never read afterwards, because the write-back is also
                    ' behind Nuovaindic.
                    If Nuovaindic = True Then
                        ' fk_tipodoc is set only when the file's value is numeric. Otherwise the
                        ' lookup uses whatever value the new header object holds.
                        tipodoc.id_tipodocumento = testata.fk_tipodoc
                        ' dettagli_record receives an object that carries only the id, and its
                        ' result replaces tipodoc. Every field used below comes from that result.
                        tipodoc = managertipodoc.dettagli_record(tipodoc)
                        ' One of three outcomes follows. With numbering disabled, the letter is
                        ' empty and the number is 0. A type with its own counter uses that
                        ' counter. A type flagged for the shared counter uses record 2, but only
                        ' when record 2 is not itself flagged.
                        If tipodoc.disattiva_numerazione = False Then
                            If tipodoc.usa_contatore_fatture_vendita = False Then
                                testata.lettera = tipodoc.lettera
                                ' Worked example: if the record holds numero_documento 41, tipodoc
                                ' now holds 42 and the header gets 42. The raised value exists
                                ' only in memory. It is stored only through aggiornamento_record
                                ' after a successful save, and if salva_xml returns False it is
                                ' dropped at the end of the pass.
                                tipodoc.numero_documento = tipodoc.numero_documento + 1
                                testata.numero_documento = tipodoc.numero_documento
                                testata.annotazione_documento = tipodoc.annotazione_documento
                            Else
                                ' From here on tipodoc stands for record 2 instead of the file's
                                ' type. That record's counter is the one raised and later written
                                ' back by aggiornamento_record.
                                tipodoc.id_tipodocumento = 2
                                tipodoc = managertipodoc.dettagli_record(tipodoc)
                                ' The id 2 counter is applied only if that type does not itself
                                ' use the shared counter. Otherwise the header keeps the letter,
                                ' number and annotation read from the file.
                                If tipodoc.usa_contatore_fatture_vendita = False Then
                                    ' The record for id 2 is looked up a second time, and the
                                    ' counter is raised on that result.
                                    tipodoc = managertipodoc.dettagli_record(tipodoc)
                                    testata.lettera = tipodoc.lettera
                                    ' This is the same raise as in the other branch: a stored 41
                                    ' becomes 42 for this header.
                                    tipodoc.numero_documento = tipodoc.numero_documento + 1
                                    testata.numero_documento = tipodoc.numero_documento
                                    testata.annotazione_documento = tipodoc.annotazione_documento
                                End If


                            End If
                        Else
                            ' With numbering disabled the imported document gets no letter and
                            ' number 0. The annotation still comes from the document type.
                            testata.lettera = ""
                            ' Number 0 is set directly. Because disattiva_numerazione is True for
                            ' this record, the write-back after the save is skipped for this file.
                            testata.numero_documento = 0
                            testata.annotazione_documento = tipodoc.annotazione_documento
                        End If
                    End If


                    '*********************************RIGHE DOCUMENTI*************************************************************'

                    Dim righe_documenti As New List(Of tabella_righe_documenti)

                    ' The row table is optional. When the file has none, or it has zero rows, the
                    ' document is saved with an empty row list.
                    If IsNothing(set1.Tables("righe_documenti")) = False Then
                        Dim i As Integer
                        ' With zero rows the upper bound is -1, so the loop body does not run.
                        For i = 0 To set1.Tables("righe_documenti").Rows.Count - 1
                            ' A new row object is made for each file row, so no value carries over
                            ' from one row to the next. Fields that are not assigned keep the
                            ' object's initial values.
                            Dim riga As New tabella_righe_documenti


                            With riga
                                ' Apart from lottorec1, each row column read here must be present
                                ' in the file, or an exception ends the import.
                                .id_riga = set1.Tables("righe_documenti").Rows(i).Item("id_riga")
                                ' fk_testata keeps the header id found in the file. Nothing in
                                ' this method sets it to the id of the header being imported.
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("fk_testata")) = True Then
                                    .fk_testata = set1.Tables("righe_documenti").Rows(i).Item("fk_testata")
                                End If

                                ' Article code, description and unit are text copied with no
                                ' check. fk_articolo further down is the only article key, and it
                                ' falls back to 0.
                                .codice_articolo = set1.Tables("righe_documenti").Rows(i).Item("codice_articolo")
                                .descrizione_articolo = set1.Tables("righe_documenti").Rows(i).Item("descrizione_articolo")
                                .um = set1.Tables("righe_documenti").Rows(i).Item("um")
                                ' Every numeric row field falls back to 0 when its value is not
                                ' numeric. Dotted decimals get the same dot-to-comma conversion as
                                ' the header.
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("qta")) = True Then
                                    .qta = Replace(set1.Tables("righe_documenti").Rows(i).Item("qta"), ".", ",")
                                Else
                                    ' An empty qta element fails IsNumeric and the row is saved
                                    ' with 0. In the header, the same case would leave the field
                                    ' at the object's initial value.
                                    .qta = 0
                                End If
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("prezzo_netto")) = True Then
                                    .prezzo_netto = Replace(set1.Tables("righe_documenti").Rows(i).Item("prezzo_netto"), ".", ",")
                                Else
                                    .prezzo_netto = 0
                                End If
                                ' sconto is copied as read. It gets neither the fallback to 0 nor
                                ' the separator change given to the amounts around it.
                                .sconto = set1.Tables("righe_documenti").Rows(i).Item("sconto")
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("importo_netto")) = True Then
                                    .importo_netto = Replace(set1.Tables("righe_documenti").Rows(i).Item("importo_netto"), ".", ",")
                                Else
                                    .importo_netto = 0
                                End If
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("iva")) = True Then
                                    .iva = Replace(set1.Tables("righe_documenti").Rows(i).Item("iva"), ".", ",")
                                Else
                                    .iva = 0
                                End If

                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("importo_ivato")) = True Then
                                    .importo_ivato = Replace(set1.Tables("righe_documenti").Rows(i).Item("importo_ivato"), ".", ",")
                                Else
                                    .importo_ivato = 0
                                End If
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("fk_articolo")) = True Then
                                    .fk_articolo = set1.Tables("righe_documenti").Rows(i).Item("fk_articolo")
                                Else
                                    .fk_articolo = 0
                                End If
                                ' anno and codlotto are unchecked copies.
                                .anno = set1.Tables("righe_documenti").Rows(i).Item("anno")
                                .codice_lotto = set1.Tables("righe_documenti").Rows(i).Item("codlotto")
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("peso_lordo")) = True Then
                                    .peso_lordo = Replace(set1.Tables("righe_documenti").Rows(i).Item("peso_lordo"), ".", ",")
                                Else
                                    .peso_lordo = 0
                                End If
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("fk_tipoimballo")) = True Then
                                    ' The file's fk_tipoimballo column fills fk_imballo, and 0 is
                                    ' used when its value is not numeric.
                                    .fk_imballo = set1.Tables("righe_documenti").Rows(i).Item("fk_tipoimballo")
                                Else
                                    .fk_imballo = 0
                                End If
                                .descrizione_imballo = set1.Tables("righe_documenti").Rows(i).Item("descrizione_imballo")
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("colli")) = True Then
                                    .colli = Replace(set1.Tables("righe_documenti").Rows(i).Item("colli"), ".", ",")
                                Else
                                    .colli = 0
                                End If
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("peso_netto")) = True Then
                                    .peso_netto = Replace(set1.Tables("righe_documenti").Rows(i).Item("peso_netto"), ".", ",")
                                Else
                                    .peso_netto = 0
                                End If
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("fk_iva")) = True Then
                                    ' fk_iva, cod_iva and descrizione_iva are read from the file
                                    ' independently. Nothing here checks that they describe the
                                    ' same VAT code.
                                    .fk_iva = set1.Tables("righe_documenti").Rows(i).Item("fk_iva")
                                Else
                                    .fk_iva = 0
                                End If
                                .codice_iva = set1.Tables("righe_documenti").Rows(i).Item("cod_iva")
                                .descrizione_iva = set1.Tables("righe_documenti").Rows(i).Item("descrizione_iva")
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("imposta")) = True Then
                                    .imposta = Replace(set1.Tables("righe_documenti").Rows(i).Item("imposta"), ".", ",")
                                Else
                                    .imposta = 0
                                End If
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("fk_recipiente")) = True Then
                                    .fk_recipiente = set1.Tables("righe_documenti").Rows(i).Item("fk_recipiente")
                                Else
                                    .fk_recipiente = 0
                                End If
                                ' annota fills note. note_rigo further down is a separate field
                                ' with its own column.
                                .note = set1.Tables("righe_documenti").Rows(i).Item("annota")
                                .annata = set1.Tables("righe_documenti").Rows(i).Item("annata")
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("fkregistro")) = True Then
                                    .fkregistro = set1.Tables("righe_documenti").Rows(i).Item("fkregistro")
                                Else
                                    .fkregistro = 0
                                End If
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("fknomeclatore")) = True Then
                                    .fk_nomeclatore = set1.Tables("righe_documenti").Rows(i).Item("fknomeclatore")
                                Else
                                    .fk_nomeclatore = 0
                                End If
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("fklottoconf")) = True Then
                                    .fk_lotto_confezionato = set1.Tables("righe_documenti").Rows(i).Item("fklottoconf")
                                Else
                                    .fk_lotto_confezionato = 0
                                End If
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("pedane")) = True Then
                                    .pedane = Replace(set1.Tables("righe_documenti").Rows(i).Item("pedane"), ".", ",")
                                Else
                                    .pedane = 0
                                End If

                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("colli1")) = True Then
                                    .colli1 = Replace(set1.Tables("righe_documenti").Rows(i).Item("colli1"), ".", ",")
                                Else
                                    .colli1 = 0
                                End If
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("prezzo_ivato")) = True Then
                                    .prezzo_ivato = Replace(set1.Tables("righe_documenti").Rows(i).Item("prezzo_ivato"), ".", ",")
                                Else
                                    .prezzo_ivato = 0
                                End If
                                ' barcode, contcolli, pos1 and targa1 are copied with no check.
                                .barcode = set1.Tables("righe_documenti").Rows(i).Item("barcode")
                                .conteggio_acolli = set1.Tables("righe_documenti").Rows(i).Item("contcolli")
                                .posizione = set1.Tables("righe_documenti").Rows(i).Item("pos1")
                                .targa = set1.Tables("righe_documenti").Rows(i).Item("targa1")
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("pzacq")) = True Then
                                    .prezzo_acquisto = Replace(set1.Tables("righe_documenti").Rows(i).Item("pzacq"), ".", ",")
                                Else
                                    .prezzo_acquisto = 0
                                End If
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("utile_rigo")) = True Then
                                    .utile_rigo = Replace(set1.Tables("righe_documenti").Rows(i).Item("utile_rigo"), ".", ",")
                                Else
                                    .utile_rigo = 0
                                End If
                                .note_rigo = set1.Tables("righe_documenti").Rows(i).Item("note_rigo")
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("pzord")) = True Then
                                    .prezzo_ordine = Replace(set1.Tables("righe_documenti").Rows(i).Item("pzord"), ".", ",")
                                Else
                                    .prezzo_ordine = 0
                                End If

                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("psntcas")) = True Then
                                    .peso_netto_cassetta = Replace(set1.Tables("righe_documenti").Rows(i).Item("psntcas"), ".", ",")
                                Else
                                    .peso_netto_cassetta = 0
                                End If
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("pslrdcas")) = True Then
                                    .peso_lordo_cassetta = Replace(set1.Tables("righe_documenti").Rows(i).Item("pslrdcas"), ".", ",")
                                Else
                                    .peso_lordo_cassetta = 0
                                End If
                                ' tipofatt1 is the row-level counterpart of the header's tipofatt
                                ' and is copied as stored.
                                .tipo_fatturato = set1.Tables("righe_documenti").Rows(i).Item("tipofatt1")
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("impnettoacq")) = True Then
                                    .importo_netto_acquisto = Replace(set1.Tables("righe_documenti").Rows(i).Item("impnettoacq"), ".", ",")
                                Else
                                    .importo_netto_acquisto = 0
                                End If
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("utileperc_rigo")) = True Then
                                    .utile_percentuale = Replace(set1.Tables("righe_documenti").Rows(i).Item("utileperc_rigo"), ".", ",")
                                Else
                                    .utile_percentuale = 0
                                End If

                                ' rigoddt, testataddt and annoddt keep the file's ddt references.
                                ' They are not mapped to target ids here.
                                .rigo_ddt = set1.Tables("righe_documenti").Rows(i).Item("rigoddt")
                                .testata_ddt = set1.Tables("righe_documenti").Rows(i).Item("testataddt")
                                .anno_ddt = set1.Tables("righe_documenti").Rows(i).Item("annoddt")

                                ' ltrec is read with no check, while lottorec1 further down is
                                ' read only if that column exists.
                                .id_lotto_recipiente = set1.Tables("righe_documenti").Rows(i).Item("ltrec")

                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("fkped")) = True Then
                                    .fk_pedana = set1.Tables("righe_documenti").Rows(i).Item("fkped")
                                Else
                                    .fk_pedana = 0
                                End If

                                ' pclr, ptgl and confezionatorg are unchecked copies into colore,
                                ' taglie and confezionato.
                                .colore = set1.Tables("righe_documenti").Rows(i).Item("pclr")
                                .taglie = set1.Tables("righe_documenti").Rows(i).Item("ptgl")
                                .confezionato = set1.Tables("righe_documenti").Rows(i).Item("confezionatorg")
                                ' fksottoimballo is the last guarded row key and falls back to 0
                                ' like the others.
                                If IsNumeric(set1.Tables("righe_documenti").Rows(i).Item("fksottoimballo")) = True Then
                                    .fk_sottoimballo = set1.Tables("righe_documenti").Rows(i).Item("fksottoimballo")
                                Else
                                    .fk_sottoimballo = 0
                                End If
                                ' lottorec1 is the only row column checked for existence.
                                ' Concatenating with "" turns a DBNull value into an empty string,
                                ' and files without the column get "".
                                If set1.Tables("righe_documenti").Columns.Contains("lottorec1") = True Then
                                    .lottorec = set1.Tables("righe_documenti").Rows(i).Item("lottorec1") & ""
                                Else
                                    .lottorec = ""
                                End If


                            End With
                            ' Rows are added in file order, and that order reaches salva_xml
                            ' unchanged.
                            righe_documenti.Add(riga)


                        Next


                    End If

                    '*****************************************************************************'
                    '*********************RIEPILOGO IVA'


                    Dim elenco_riepilogo_iva As New List(Of tabella_riepilogo_iva_documenti)

                    ' The VAT summary is optional. Without the table the list stays empty.
                    If IsNothing(set1.Tables("riepilogo_iva_documenti")) = False Then
                        Dim j As Integer

                        ' Values here are assigned as read, with none of the dot-to-comma
                        ' replacement used for the header and rows.
                        For j = 0 To set1.Tables("riepilogo_iva_documenti").Rows.Count - 1
                            ' A new summary object is made for each file row, so values from one
                            ' summary line never reach the next.
                            Dim riepilogo As New tabella_riepilogo_iva_documenti
                            With riepilogo
                                ' fk_testata and the text fields are copied as they stand, with no
                                ' numeric check.
                                .fk_testata = set1.Tables("riepilogo_iva_documenti").Rows(j).Item("fk_testata")
                                ' fk_iva falls back to 0, as in the rows.
                                If IsNumeric(set1.Tables("riepilogo_iva_documenti").Rows(j).Item("fk_iva")) = True Then
                                    .fk_iva = set1.Tables("riepilogo_iva_documenti").Rows(j).Item("fk_iva")
                                Else
                                    .fk_iva = 0
                                End If
                                .codice_iva = set1.Tables("riepilogo_iva_documenti").Rows(j).Item("codice_iva")
                                .descrizione_iva = set1.Tables("riepilogo_iva_documenti").Rows(j).Item("descrizione_iva")
                                ' A non-numeric iva gives 0 here. This matches the rows and
                                ' differs from the header, where such a value would leave the
                                ' field untouched.
                                If IsNumeric(set1.Tables("riepilogo_iva_documenti").Rows(j).Item("iva")) = True Then
                                    .iva = set1.Tables("riepilogo_iva_documenti").Rows(j).Item("iva")
                                Else
                                    .iva = 0
                                End If

                                If IsNumeric(set1.Tables("riepilogo_iva_documenti").Rows(j).Item("totale_imponibile")) = True Then
                                    .totale_imponibile = set1.Tables("riepilogo_iva_documenti").Rows(j).Item("totale_imponibile")
                                Else
                                    .totale_imponibile = 0
                                End If
                                If IsNumeric(set1.Tables("riepilogo_iva_documenti").Rows(j).Item("totale_imposta")) = True Then
                                    .totale_imposta = set1.Tables("riepilogo_iva_documenti").Rows(j).Item("totale_imposta")
                                Else
                                    .totale_imposta = 0
                                End If
                                ' anno is copied with no check. Unlike the due-date table, the
                                ' summary table requires every column it reads.
                                .anno = set1.Tables("riepilogo_iva_documenti").Rows(j).Item("anno")

                            End With

                            ' Summary lines are passed on in file order, with no merging of lines
                            ' that share a VAT code.
                            elenco_riepilogo_iva.Add(riepilogo)


                        Next

                    End If

                    '**************************SCADENZIARIO DOCUMENTI******************************************'


                    Dim elenco_scadenze As New List(Of tabella_riepilogo_scadenza_pagamenti_documenti)
                    ' Payment due dates are optional, both as a table and column by column.
                    If IsNothing(set1.Tables("riepilogo_scadenza_pagamento_documenti")) = False Then
                        Dim k As Integer
                        For k = 0 To set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows.Count - 1
                            ' A new due-date object is made for each row. Any column missing from
                            ' the file leaves its field at the object's initial value.
                            Dim scadenza As New tabella_riepilogo_scadenza_pagamenti_documenti


                            With scadenza
                                ' Each column is copied only if the file has it, so older files
                                ' with fewer columns still import. A field whose column is missing
                                ' is left as the new object holds it.
                                If set1.Tables("riepilogo_scadenza_pagamento_documenti").Columns.Contains("id_riepilogo") = True Then

                                    ' id_riepilogo is the file's id for the due date. Nothing in
                                    ' this method replaces it.
                                    .id_riepilogo_scadenza = set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows(k).Item("id_riepilogo")
                                End If
                                If set1.Tables("riepilogo_scadenza_pagamento_documenti").Columns.Contains("fk_testata") = True Then

                                    .fk_testata = set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows(k).Item("fk_testata")
                                End If
                                If set1.Tables("riepilogo_scadenza_pagamento_documenti").Columns.Contains("fk_tipopag") = True Then

                                    .fk_idtipopagamento = set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows(k).Item("fk_tipopag")
                                End If
                                If set1.Tables("riepilogo_scadenza_pagamento_documenti").Columns.Contains("saldata") = True Then

                                    ' saldata is copied as is, so an imported due date keeps the
                                    ' settled state the file gives it.
                                    .saldata = set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows(k).Item("saldata")
                                End If
                                If set1.Tables("riepilogo_scadenza_pagamento_documenti").Columns.Contains("commento") = True Then

                                    .annotazione = set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows(k).Item("commento")
                                End If
                                If set1.Tables("riepilogo_scadenza_pagamento_documenti").Columns.Contains("scadenza") = True Then

                                    .scadenza = set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows(k).Item("scadenza")
                                End If

                                If set1.Tables("riepilogo_scadenza_pagamento_documenti").Columns.Contains("fksogg") = True Then

                                    .fk_soggetto = set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows(k).Item("fksogg")
                                End If
                                If set1.Tables("riepilogo_scadenza_pagamento_documenti").Columns.Contains("fkbanca") = True Then

                                    .fkbanca = set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows(k).Item("fkbanca")
                                End If
                                If set1.Tables("riepilogo_scadenza_pagamento_documenti").Columns.Contains("uscite") = True Then

                                    ' uscite and entrate are copied as stored, with no numeric
                                    ' guard and no separator change. Only the column's presence is
                                    ' checked.
                                    .uscite = set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows(k).Item("uscite")
                                End If
                                If set1.Tables("riepilogo_scadenza_pagamento_documenti").Columns.Contains("entrate") = True Then

                                    .entrate = set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows(k).Item("entrate")
                                End If

                                If set1.Tables("riepilogo_scadenza_pagamento_documenti").Columns.Contains("posz1") = True Then

                                    .posizione = set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows(k).Item("posz1")
                                End If

                                If set1.Tables("riepilogo_scadenza_pagamento_documenti").Columns.Contains("acconto") = True Then

                                    ' acconto and causalepag follow the same presence-only check.
                                    .acconto = set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows(k).Item("acconto")
                                End If
                                If set1.Tables("riepilogo_scadenza_pagamento_documenti").Columns.Contains("causalepag") = True Then

                                    .causale_pagamento = set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows(k).Item("causalepag")
                                End If
                                If set1.Tables("riepilogo_scadenza_pagamento_documenti").Columns.Contains("anno") = True Then
                                    .anno = set1.Tables("riepilogo_scadenza_pagamento_documenti").Rows(k).Item("anno")
                                End If
                            End With

                            ' Due dates are kept in file order. Duplicates are not merged here.
                            elenco_scadenze.Add(scadenza)


                        Next
                    End If

                    ' codice_agente stays empty unless the file has an agenti table. The empty
                    ' string is passed to the save in that case.
                    Dim codice_agente As String
                    codice_agente = ""

                    ' The agent code comes from the first row of the agenti table only. An empty
                    ' string means no agents table. A table that exists with no rows raises an
                    ' exception.
                    If IsNothing(set1.Tables("agenti")) = False Then
                        ' The value is assigned to a String, so a DBNull codiceagente cannot be
                        ' converted and would end the import.
                        codice_agente = set1.Tables("agenti").Rows(0).Item("codiceagente")
                    End If

                    ' A new document manager is made for each file, with the same connection
                    ' string as the type manager.
                    Dim managerdocumenti As New manager_tabella_testata_documenti(stringa_di_connesione)
                    ' The save receives Nuovaindic as well, so it can tell a renumbered import
                    ' from one that keeps the numbers read from the file. The counter update below
                    ' depends on the True result of this call.
                    If managerdocumenti.salva_xml(testata, righe_documenti, elenco_riepilogo_iva, codice_agente, Nuovaindic, elenco_scadenze) = True Then
                        ' The counter is written back only after the document is saved. A failed
                        ' save therefore never stores a raised number through this method.
                        If Nuovaindic = True Then

                            ' tipodoc is always assigned when Nuovaindic is True, so this check is
                            ' reached only in that case. With numbering disabled nothing is
                            ' written back, because no counter was raised.
                            If tipodoc.disattiva_numerazione = False Then
                                ' aggiornamento_record receives tipodoc with its raised number. In
                                ' the shared-counter branch tipodoc is record 2, and so are the
                                ' flag tested just above and the record written here. If record 2
                                ' is itself flagged for the shared counter, it is written back
                                ' with the number it was read with.
                                managertipodoc.aggiornamento_record(tipodoc)
                            End If


                        End If

                    Else
                        ' A False save only adds to the count, and the loop goes on to the next
                        ' file. An exception, by contrast, ends the whole import.
                        non_salvati += 1
                    End If

                    ' These assignments only release references at the end of each file's pass.
                    tipodoc = Nothing
                    ' Every one of these objects is created again at the top of the next pass, so
                    ' dropping them here has no effect on the next file.
                    managertipodoc = Nothing
                    managerdocumenti = Nothing

                    '*************************************************************************************************'

                    xmlFile.Close()
                    ' All reading from the file ended at ReadXml, and since then only set1 has
                    ' been used.
                    xmlFile = Nothing
                    set1 = Nothing

                Next

                ' This message appears only when every file went through without an exception.
                ' That includes the case of an empty folder. It reports success only when every
                ' document was saved.
                If non_salvati > 0 Then
                    ' For example, with ten files and two saves returning False, the message
                    ' reports 2 documents not saved. It does not say which files they were.
                    MsgBox("Importazione terminata: " & non_salvati & " documenti non salvati", MsgBoxStyle.Exclamation, "DrateZo")
                Else
                    MsgBox("Importazione terminata con successo", MsgBoxStyle.Information, "DrateZo")
                End If

            End If


        Catch ex As Exception
            ' Only the exception message is shown. It does not say which file was being read when
            ' the import stopped.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub


End Class
