Imports ixtelio

Partial Public Class viewdocumentiGest
    Inherits System.Windows.Forms.Form

    ' Voci di viewnascondicolonnedocumento, nell'ordine della sua lista: il flag di mdlvariabilidiconfigurazione e le colonne del corpo che nasconde
    Private ReadOnly voci_colonne() As Tuple(Of String, Integer()) = {
        Tuple.Create("NascColBarcodeDoc", {2}), Tuple.Create("NascColLottoDoc", {4}), Tuple.Create("NascColImballoDoc", {6, 8}),
        Tuple.Create("NascColTipopedDoc", {12}), Tuple.Create("NascColRecDoc", {14}), Tuple.Create("NascColAnnataDoc", {17}),
        Tuple.Create("NascColUmdoc", {18}), Tuple.Create("NascColColoreTagliaDoc", {19, 20}), Tuple.Create("NascColColliDoc", {21, 22, 23}),
        Tuple.Create("NascColQtaLordaDoc", {25}), Tuple.Create("NascColprezzonettoDoc", {26}), Tuple.Create("NascColprezzoIvatoDoc", {27}),
        Tuple.Create("NascColTipoOffertaDoc", {30}), Tuple.Create("NascColPrezzoAcquistoDoc", {31}), Tuple.Create("NascColPrezzoOrdineDoc", {32}),
        Tuple.Create("NascColDifferenzaDoc", {33}), Tuple.Create("NascColUtileeuroDoc", {34}), Tuple.Create("NascColUtilepercDoc", {35}),
        Tuple.Create("NascColTotalenettoDoc", {36}), Tuple.Create("NascColTotaleivatoDoc", {37}), Tuple.Create("NascColImpostaDoc", {38}),
        Tuple.Create("NascColTotalenettoAcqDoc", {39}), Tuple.Create("NascColContColliDoc", {44}), Tuple.Create("NascColPosizioneDoc", {45}),
        Tuple.Create("NascColTargaDoc", {46}), Tuple.Create("NascColMagazzinoDoc", {47}), Tuple.Create("NascColSpeseaccessorieDoc", {48}),
        Tuple.Create("NascColRitenutaDoc", {49}), Tuple.Create("NascColImmagineDoc", {50})}

#Region "FATTURE ELETTRONICHE"
    'FatturaPA del documento nella cartella, col nome dato e il foglio di stile Agenzia delle entrate o Assosoftware: genera_Xmlperfatturaelettronica, con le righe e le scadenze del documento
    Private Function scrivi_fattura_elettronica(ByVal id As Integer, ByVal anno As Integer, ByVal nome As String, ByVal cartella As String, ByVal stileAsso As Boolean) As Boolean
        Dim azienda As New model_azienda
        azienda.id_azienda = 1
        Dim testata As New model_testata_documento
        testata.id_testata = id
        testata.anno = anno
        Dim righe As New model_righeDocumenti
        righe.fk_testata = id
        righe.anno = anno
        Dim pagamenti As New model_pagamenti
        pagamenti.fk_testata = id
        pagamenti.anno = anno
        If mng.apri_connessione() = False Then Return False
        azienda = mng.dettagli_record_tabella_azienda(azienda)
        testata = mng.dettagli_record_tabella_testataDocumento(testata)
        Dim lista_righe As List(Of model_righeDocumenti) = mng.elenco_record_tabella_righeDocumento(righe)
        Dim lista_pagamenti As List(Of model_pagamenti) = mng.elenco_record_tabella_righePagamento(pagamenti)
        mng.chiudi_connessione()
        testata.nome_fattura_elettronica = nome
        Return genera_Xmlperfatturaelettronica(azienda, testata, lista_righe, lista_pagamenti, cartella, stileAsso)
    End Function

    'Testate (dal database) dei documenti spuntati nell'elenco
    Private Function documenti_spuntati() As List(Of model_testata_documento)
        Dim lista As New List(Of model_testata_documento)
        If mng.apri_connessione() = False Then Return lista
        For i = 0 To dtgrid.RowCount - 1
            If dtgrid.Item(0, i).Value = True Then
                Dim doc As New model_testata_documento
                doc.id_testata = dtgrid.Item(1, i).Value
                doc.anno = dtgrid.Item(2, i).Value
                lista.Add(mng.dettagli_record_tabella_testataDocumento(doc))
            End If
        Next
        mng.chiudi_connessione()
        If lista.Count = 0 Then MsgBox("Spuntare le fatture", MsgBoxStyle.Exclamation, "DrateZo")
        Return lista
    End Function

    'Fattura passiva da file xml (FatturaPA): importa_xml ne legge fornitore, testata, righe e scadenze in un documento nuovo, da completare (tipo) e salvare.
    'Il fornitore si cerca per partita iva, altrimenti si inserisce; il file resta legato al documento (pathfp, xmlfp) e, se scaricato dallo Sdi, il suo id (idsdifp).
    Private Sub ImportaFilexmlToolStripMeniItem_Click(sender As Object, e As EventArgs) Handles ImportaFilexmlToolStripMeniItem.Click
        Try
            Dim filexml As New OpenFileDialog
            filexml.Filter = "xml files (*.xml)|*.xml|All files (*.*)|*.*"
            If filexml.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            aggiungi()
            Dim testata As New model_testata_documento
            If importa_xml(filexml.FileName, infoazienda, infoanagrafica, testata, lstrigo, lstpagamenti) = False Then Exit Sub
            ' Texts setta_campi shows where Nothing is refused (the DDT references, the protocol date box).
            testata.note_ddt &= ""
            testata.data_protocollo &= ""
            testata.data_operazione = infoTestatadocumento.data_operazione
            testata.fk_magazzino = infoTestatadocumento.fk_magazzino
            testata.descrizione_magazzino = infoTestatadocumento.descrizione_magazzino
            testata.pathfp = filexml.FileName
            testata.xmlfp = IO.Path.GetFileName(filexml.FileName.Replace("\", "/"))
            Dim scaricata As modelFatturePassive = fattura_passiva_scaricata(testata.xmlfp)
            If Not IsNothing(scaricata) Then testata.idsdifp = scaricata.idsdi
            infoTestatadocumento = testata

            Dim anagrafiche As New manager_tabella_anagrafica(stringa_di_connesione)
            Dim fornitore As New tabella_anagrafica
            fornitore.partita_iva = Trim(infoanagrafica.partita_iva)
            If anagrafiche.partita_iva_trovata(fornitore) Then
                fornitore = anagrafiche.dettagli_record_partita_iva(fornitore)
            Else
                fornitore.id_anagrafica = anagrafiche.contatore_record()
                fornitore.codice = fornitore.id_anagrafica
                fornitore.denominazione = infoanagrafica.denominazione
                fornitore.indirizzo = infoanagrafica.indirizzo
                fornitore.cap = infoanagrafica.cap
                fornitore.citta = infoanagrafica.citta
                fornitore.prov = infoanagrafica.prov
                fornitore.codice_fiscale = infoanagrafica.codice_fiscale
                fornitore.fornitore = True
                anagrafiche.inserimento_record(fornitore)
            End If
            avvia_connesione_database()
            infoanagrafica.id_anagrafica = fornitore.id_anagrafica
            esegui_comando_dettagli_anagrafica()
            avvia_chiusura_connesione_database()

            setta_campi()
            imposta_soggetto()
            carica_righe_corpo(True)
            carica_righe_pagamenti()
            calcola_saldi_pagamenti()
            caricoDaImportazioneXML = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    'Fattura passiva nel registro delle fatture scaricate dallo Sdi (downloadFatturepassiveSdi) col nome del suo file xml; Nothing se non c'è
    Private Function fattura_passiva_scaricata(ByVal nome As String) As modelFatturePassive
        If nome = "" OrElse mng.apri_connessione() = False Then Return Nothing
        Dim lista As List(Of modelFatturePassive) = mng.elenco_record_tabella_fatture_passive(True, Date.MinValue, Date.MaxValue, "")
        mng.chiudi_connessione()
        If IsNothing(lista) Then Return Nothing
        Return lista.Find(Function(f) f.xmlname = nome)
    End Function

    'Fatture elettroniche spuntate nel formato dell'Agenzia delle entrate o Assosoftware, aperte dalla cartella dei dati:
    'la fattura passiva importata (il suo file, riscritto col foglio di stile scelto) o quella generata dal documento
    Private Sub visualizza_fatture_elettroniche(ByVal stileAsso As Boolean)
        Try
            Dim cartella As String = "C:\dratezo_basedati"
            Dim foglio As String = If(stileAsso, "Schema_del_file_xml_FatturaPA_versione_1.2_1.xsl", "Schema_del_file_xml_FatturaPA_versione_1.2.xsl")
            For Each doc In documenti_spuntati()
                If doc.pathfp <> "" AndAlso IO.File.Exists(doc.pathfp) Then
                    IO.File.Copy(doc.pathfp, cartella & "\" & doc.xmlfp, True)
                    IO.File.Copy(Application.StartupPath & "\report\" & foglio, cartella & "\" & foglio, True)
                    Dim stile As New estrai_p7m
                    stile.riscrivi_xmlAruba(cartella, doc.xmlfp, True, stileAsso)
                ElseIf scrivi_fattura_elettronica(doc.id_testata, doc.anno, "documento_" & doc.id_testata & ".xml", cartella, stileAsso) Then
                    Process.Start(cartella & "\documento_" & doc.id_testata & ".xml")
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub VisualizzaInFormatoEgnziaEntrateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VisualizzaInFormatoEgnziaEntrateToolStripMenuItem.Click
        visualizza_fatture_elettroniche(False)
    End Sub

    Private Sub VisualizzaInFormatoAssosoftwareToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VisualizzaInFormatoAssosoftwareToolStripMenuItem.Click
        visualizza_fatture_elettroniche(True)
    End Sub

    'Pdf delle fatture passive spuntate, scaricato dallo Sdi accanto al loro xml (col nome dell'id del portale, come downloadFatturepassiveSdi lo apre)
    Private Sub VisualizzaInFormatoPdfToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VisualizzaInFormatoPdfToolStripMenuItem.Click
        Try
            For Each doc In documenti_spuntati()
                Dim scaricata As modelFatturePassive = fattura_passiva_scaricata(doc.xmlfp)
                If Not IsNothing(scaricata) AndAlso IO.File.Exists(scaricata.pathXml & "\" & scaricata.id & ".pdf") Then
                    Process.Start(scaricata.pathXml & "\" & scaricata.id & ".pdf")
                Else
                    MsgBox("File non trovato: documento n. " & doc.numero_documento, MsgBoxStyle.Exclamation, "DrateZo")
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    'Pannello di attesa e barra di avanzamento, mostrati solo mentre la maschera lavora
    Private Sub visualizza_attesa(ByVal attesa As Boolean)
        Panel7.Visible = attesa
        Panel6.Visible = attesa
        Panel7.BringToFront()
        Panel6.BringToFront()
        Panel7.Refresh()
    End Sub

    'Invio allo Sdi delle fatture spuntate, mentre il pannello di attesa e la barra ne mostrano l'avanzamento:
    'Timer4 accede al portale, Timer1 invia una fattura per volta, Timer3 rinnova il token alla sua scadenza
    Private Sub InviaPortaleSdiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InviaPortaleSdiToolStripMenuItem.Click
        Me.Validate()
        totaleFatturedainviare = dtgrid.Rows.Cast(Of DataGridViewRow)().Count(Function(r) r.Cells(0).Value = True)
        If totaleFatturedainviare = 0 Then
            MsgBox("Spuntare le fatture da inviare", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If MsgBox("Sei sicuro di voler inviare le fatture", MsgBoxStyle.YesNo, "Invio Sdi") = MsgBoxResult.No Then Exit Sub
        posizioneFattura = 0
        contatransazioni = 0
        totalesenzaerrori = 0
        totaleconerrori = 0
        ProgressBar1.Maximum = totaleFatturedainviare
        ProgressBar1.Value = 0
        visualizza_attesa(True)
        Timer4.Start()
    End Sub

    'Accesso al portale con l'utente dell'azienda, a pannello di attesa già mostrato
    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        Timer4.Stop()
        Dim azienda As New model_azienda
        azienda.id_azienda = 1
        If mng.apri_connessione() Then
            azienda = mng.dettagli_record_tabella_azienda(azienda)
            mng.chiudi_connessione()
        End If
        sdi = New managerSDI
        aruba = sdi.Autentificazione(azienda.user_fattura_elettronica, azienda.password_fattura_elettronica)
        If aruba.NumeroToken = "" Then
            visualizza_attesa(False)
            Exit Sub
        End If
        fineConteggioToken = Now.AddSeconds(aruba.secondiDurata)
        Timer3.Start()
        Timer1.Start()
    End Sub

    'Token rinnovato alla sua scadenza, finché l'invio dura
    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        If Now < fineConteggioToken Then Exit Sub
        aruba = sdi.RefreshAutentificazione(aruba.tokenRefresh)
        fineConteggioToken = Now.AddSeconds(aruba.secondiDurata)
    End Sub

    'La prossima fattura spuntata: scritta come Genera file xml nella cartella dei dati e caricata (json_date.invia_fattura segna la testata); finite, il riepilogo
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Do While posizioneFattura < dtgrid.RowCount AndAlso dtgrid.Item(0, posizioneFattura).Value <> True
            posizioneFattura += 1
        Loop
        If posizioneFattura >= dtgrid.RowCount Then
            Timer3.Stop()
            visualizza_attesa(False)
            MsgBox("Fatture inviate: " & totalesenzaerrori & " - con errori: " & totaleconerrori, MsgBoxStyle.Information, "Invio fatture")
            Exit Sub
        End If
        Dim azienda As New tabella_azienda
        azienda.id_azienda = 1
        Dim mng_azienda As New manager_tabella_azienda(stringa_di_connesione)
        azienda = mng_azienda.dettagli_record(azienda)
        Dim mng_testata As New manager_tabella_testata_documenti(stringa_di_connesione)
        Dim tst As New tabella_testata_documenti
        tst.id_testata = dtgrid.Item(1, posizioneFattura).Value
        tst.anno = dtgrid.Item(2, posizioneFattura).Value
        tst = mng_testata.dettagli_record(tst)
        Dim nuovo As Boolean = (tst.nome_fattura_elettronica = "")
        nome_fattura_elettronica(azienda, tst)
        Dim cartella As String = "C:\dratezo_basedati"
        If scrivi_fattura_elettronica(tst.id_testata, tst.anno, tst.nome_fattura_elettronica, cartella, foglio_stile_1) AndAlso New json_date().invia_fattura(aruba.NumeroToken, cartella & "\" & tst.nome_fattura_elettronica, tst.id_testata, tst.anno, tst.nome_fattura_elettronica) Then
            mng_testata.aggiornamento_record_file_fattura_elettronica(tst)
            If nuovo Then mng_azienda.aggiornamento_record(azienda)
            IO.File.Delete(cartella & "\" & tst.nome_fattura_elettronica)
            totalesenzaerrori += 1
        Else
            totaleconerrori += 1
        End If
        contatransazioni += 1
        ProgressBar1.Value = contatransazioni
        posizioneFattura += 1
        Timer1.Start()
    End Sub
#End Region

#Region "CORPO E TESTATA"
    'Colonne del corpo che la configurazione vuole nascoste; quelle non nascoste si vedono (i prezzi netto e ivato come il tipo documento li mostra)
    Private Sub nascondi_colonne_corpo()
        For Each voce In voci_colonne
            Dim nascosta As Boolean = GetType(mdlvariabilidiconfigurazione).GetField(voce.Item1).GetValue(Nothing)
            For Each colonna In voce.Item2
                If nascosta Or (colonna <> 26 And colonna <> 27) Then dtgridcorpo.Columns(colonna).Visible = Not nascosta
            Next
        Next
    End Sub

    'Le colonne spuntate in viewnascondicolonnedocumento si nascondono, ora e nei documenti che si aprono: la scelta resta nella configurazione (salva_parametri_xml)
    Private Sub NacondiColonneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NacondiColonneToolStripMenuItem.Click
        Dim scelta As New viewnascondicolonnedocumento
        scelta.ShowDialog()
        For i = 0 To voci_colonne.Length - 1
            GetType(mdlvariabilidiconfigurazione).GetField(voci_colonne(i).Item1).SetValue(Nothing, scelta.CheckedListBox1.GetItemChecked(i))
        Next
        scelta.Dispose()
        salva_parametri_xml()
        nascondi_colonne_corpo()
    End Sub

    'Causale della dichiarazione d'intento (o altra annotazione) scelta dalla sua lista, come annotazione del soggetto nel documento
    Private Sub lnkdichintendo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkdichintendo.LinkClicked
        Dim vista As New view_annotazioneanagrafica
        vista.attivadoppoclick = True
        If vista.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtannotazioneanagrafica.Text = vista.dtgrid.Item(1, vista.dtgrid.CurrentCell.RowIndex).Value
            infoTestatadocumento.annotazione_anagrafica = txtannotazioneanagrafica.Text
        End If
        vista.Close()
    End Sub

    'I totali seguono la ritenuta e l'aliquota iva della cassa mentre l'utente le cambia (setta_campi le riempie, senza fuoco, prima delle righe)
    Private Sub txtpercritacc_TextChanged(sender As Object, e As EventArgs) Handles txtpercritacc.TextChanged, txtaliquotacassa.TextChanged, txtarrotonda.Layout
        If CType(sender, Control).Focused Then calcola_totale()
    End Sub
#End Region

End Class
