' Handles menu actions on the document detail form. Three toggles flip a saved boolean setting,
' update the menu check mark and rebuild the line grid columns through carica_colonne_righe. The
' XML import reads an invoice file chosen by the user into the open document (info_testata). It
' checks the document type and the transmitter code, copies the invoice date and number into the
' header text boxes, then turns each DettaglioLinee element into a document line stored in its own
' transaction. Once every line is stored, the grid is reloaded and the VAT totals are recomputed.
Imports System.IO
Imports System.Xml
Imports System.Security.Cryptography.Pkcs
Imports System.Xml.Serialization
Imports System.Security.Cryptography.X509Certificates
Imports Ionic.Zip
Imports ixtelio
Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Flips ns_clantdoc and keeps the menu check mark equal to the new value, then rebuilds the
    ''' grid columns so they reflect the choice.
    ''' </summary>
    Private Sub AnnataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnataToolStripMenuItem.Click
        If My.Settings.ns_clantdoc = False Then
            My.Settings.ns_clantdoc = True
            AnnataToolStripMenuItem.Checked = True
            ' Save writes the change to the user settings store and Reload reads it back, so
            ' carica_colonne_righe works from the persisted value.
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        ElseIf My.Settings.ns_clantdoc = True Then
            My.Settings.ns_clantdoc = False
            AnnataToolStripMenuItem.Checked = False
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same toggle pattern as above for the nscl_colli setting.
    ''' </summary>
    Private Sub ConteggioPerColliToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConteggioPerColliToolStripMenuItem.Click
        If My.Settings.nscl_colli = False Then
            My.Settings.nscl_colli = True
            ConteggioPerColliToolStripMenuItem.Checked = True
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        ElseIf My.Settings.nscl_colli = True Then
            My.Settings.nscl_colli = False
            ConteggioPerColliToolStripMenuItem.Checked = False
            My.Settings.Save()
            My.Settings.Reload()
            carica_colonne_righe()
        End If
    End Sub

    ''' <summary>
    ''' Only administrators may change this setting; anyone else gets an error message and the
    ''' setting is left untouched.
    ''' </summary>
    Private Sub UtileToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles UtileToolStripMenuItem1.Click
        If info_account.amministratore = False Then
            MsgBox("Attenzione non sei abilitato ad eseguire questa operazione" & vbCrLf & "perchè non hai i privilegi di amministratore", MsgBoxStyle.Critical, "DrateZo")
        Else
            ' When nscl_utperc becomes True, the profit labels and text boxes are hidden. They are
            ' shown again when it returns to False, so the visible fields follow the setting.
            If My.Settings.nscl_utperc = False Then
                My.Settings.nscl_utperc = True
                UtileToolStripMenuItem1.Checked = True
                Label52.Visible = False
                txtutileperc.Visible = False
                Label51.Visible = False
                txtutile.Visible = False
                My.Settings.Save()
                My.Settings.Reload()
                carica_colonne_righe()
            ElseIf My.Settings.nscl_utperc = True Then
                My.Settings.nscl_utperc = False
                UtileToolStripMenuItem1.Checked = False
                Label52.Visible = True
                txtutileperc.Visible = True
                Label51.Visible = True
                txtutile.Visible = True
                My.Settings.Save()
                My.Settings.Reload()
                carica_colonne_righe()
            End If
        End If

    End Sub


    ''' <summary>
    ''' Imports an XML invoice into the current document: it checks the file, fills the header date
    ''' and number, and saves one line per invoice detail element.
    ''' </summary>
    Private Sub XMLDatiFatturaEArticoliToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles XMLDatiFatturaEArticoliToolStripMenuItem.Click
        Dim nome_file As OpenFileDialog = New OpenFileDialog
        Dim info_azienda As New tabella_azienda
        Dim mng_azienda As New manager_tabella_azienda(stringa_di_connesione)
        ' Company record 1 is loaded only to get the number of decimals used when rounding unit
        ' prices below.
        info_azienda.id_azienda = 1
        info_azienda = mng_azienda.dettagli_record(info_azienda)
        nome_file.InitialDirectory = "c:\\"
        nome_file.Filter = "xml files (*.xml)|*.xml|All files (*.*)|*.*"
        ' FilterIndex counts from 1, so 2 preselects the All files filter rather than the xml one.
        nome_file.FilterIndex = 2
        nome_file.RestoreDirectory = True
        If nome_file.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim percorso_cartella As String = nome_file.FileName
            Dim doc As New XmlDocument
            ' With no resolver set, loading does not fetch external entities or DTDs referenced by
            ' the file.
            doc.XmlResolver = Nothing
            ' The stream is closed as soon as the document is loaded; all later steps work on the
            ' in-memory XmlDocument.
            Using fs As New FileStream(percorso_cartella, IO.FileMode.Open)
                doc.Load(fs)
            End Using
            Dim tag_dati_generali As XmlNodeList = doc.GetElementsByTagName("DatiGeneraliDocumento")
            ' The first child of the first DatiGeneraliDocumento must hold the expected type code.
            ' OrElse stops at the first true test, so a missing element, or one with no children,
            ' is rejected before it is indexed.
            If tag_dati_generali.Count = 0 OrElse tag_dati_generali(0).ChildNodes.Count = 0 OrElse tag_dati_generali(0).ChildNodes(0).InnerText <> info_tipodoc.tipo_doc_fattura_elettronica Then
                MsgBox("Attenzione il tipo di documento è dicerso da quello specificato", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
            Dim tag_identificativoF As XmlNodeList = doc.GetElementsByTagName("IdTrasmittente")
            ' The value compared is the second child of the first IdTrasmittente, and only when it
            ' is numeric. A VAT number mismatch warns and asks whether to continue. The tax code
            ' is compared only when the VAT number matched.
            If tag_identificativoF(0).ChildNodes(1).Name = "IdCodice" Then
                If IsNumeric(tag_identificativoF(0).ChildNodes(1).InnerText) = True Then
                    If info_testata.partita_iva <> tag_identificativoF(0).ChildNodes(1).InnerText Then
                        MsgBox("Attenzione la partita iva non coincide con quella specificata", MsgBoxStyle.Exclamation, "Errore")
                        ' Only a No answer stops the import; Yes carries on with the same file.
                        Dim risp As Integer = MsgBox("Vuoi procedere lo stesso?", MsgBoxStyle.YesNo, "Errore")
                        If risp = vbNo Then
                            Exit Sub
                        End If
                    ElseIf info_testata.codice_fiscale <> tag_identificativoF(0).ChildNodes(1).InnerText Then
                        MsgBox("Attenzione codice fiscale non coincide con quella specificata", MsgBoxStyle.Exclamation, "Errore")
                        Dim risp As Integer = MsgBox("Vuoi procedere lo stesso?", MsgBoxStyle.YesNo, "Errore")
                        If risp = vbNo Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            Dim tag_datigeneralidocumento As XmlNodeList = doc.GetElementsByTagName("DatiGeneraliDocumento")
            ' Every Data or Numero child of every DatiGeneraliDocumento is copied into the header
            ' fields, so if several are present the last one read wins.
            For k = 0 To tag_datigeneralidocumento.Count - 1
                For j = 0 To tag_datigeneralidocumento.Item(k).ChildNodes.Count - 1
                    If tag_datigeneralidocumento(k).ChildNodes(j).Name = "Data" Then
                        ' The text is converted to Date implicitly under the current culture, then
                        ' shown in day/month/year form.
                        Dim data_doc As Date = tag_datigeneralidocumento(k).ChildNodes(j).InnerText
                        txtdatadocumento.Text = data_doc.ToString("dd/MM/yyyy")
                    ElseIf tag_datigeneralidocumento(k).ChildNodes(j).Name = "Numero" Then
                        Dim numero_doc As String = tag_datigeneralidocumento(k).ChildNodes(j).InnerText
                        ' A number such as 125/A is split on the slash: 125 goes to txtnum and A
                        ' to txtlettera, and anything after a second slash is dropped. Without a
                        ' slash, the whole text goes to txtnum.
                        Dim piece As String() = numero_doc.Split("/")
                        If piece.Count > 1 Then
                            txtnum.Text = piece(0)
                            txtlettera.Text = piece(1)
                        Else
                            txtnum.Text = numero_doc
                        End If
                    End If
                Next
            Next
            Dim tag_nodi As XmlNodeList = doc.GetElementsByTagName("DettaglioLinee")
            ' Each DettaglioLinee element becomes one document line. Any field missing from the
            ' XML keeps the default set here, so quantity and price fall back to 0 and the other
            ' fields to empty text.
            For i = 0 To tag_nodi.Count - 1
                Dim codice As String = ""
                Dim descrizione As String = ""
                Dim um_descrizione As String = ""
                Dim quantita As String = "0"
                Dim prezzo As String = "0"
                Dim aliquota_iv As String = ""
                Dim aliquota_natura As String = ""
                Dim percentuale_sconto As String = ""
                For j = 0 To tag_nodi.Item(i).ChildNodes.Count - 1
                    If tag_nodi(i).ChildNodes(j).Name = "CodiceArticolo" Then
                        For k = 0 To tag_nodi.Item(i).ChildNodes(j).ChildNodes.Count - 1
                            If tag_nodi(i).ChildNodes(j).ChildNodes(k).Name = "CodiceValore" Then
                            End If
                        Next
                    End If
                    If tag_nodi(i).ChildNodes(j).Name = "Descrizione" Then
                        descrizione = tag_nodi(i).ChildNodes(j).InnerText
                    End If
                    If tag_nodi(i).ChildNodes(j).Name = "Quantita" Then
                        ' The XML uses a dot as the decimal mark; swapping it for a comma prepares
                        ' the text for the culture-based conversions below, so 2.50 becomes 2,50.
                        quantita = Replace(tag_nodi(i).ChildNodes(j).InnerText, ".", ",")
                    End If
                    If tag_nodi(i).ChildNodes(j).Name = "UnitaMisura" Then
                        um_descrizione = tag_nodi(i).ChildNodes(j).InnerText
                    End If
                    If tag_nodi(i).ChildNodes(j).Name = "PrezzoUnitario" Then
                        prezzo = Replace(tag_nodi(i).ChildNodes(j).InnerText, ".", ",")
                        ' The price is rounded half away from zero to the company's number of
                        ' decimals. With 2 decimals, 2,125 becomes 2,13, where banker's rounding
                        ' would give 2,12. The result is stored back into the string.
                        prezzo = Math.Round(CDbl(prezzo), info_azienda.decimali, MidpointRounding.AwayFromZero)
                    End If
                    If tag_nodi(i).ChildNodes(j).Name = "AliquotaIVA" Then
                        aliquota_iv = Replace(tag_nodi(i).ChildNodes(j).InnerText, ".", ",")
                    End If
                    If tag_nodi(i).ChildNodes(j).Name = "Natura" Then
                        aliquota_natura = tag_nodi(i).ChildNodes(j).InnerText
                    End If
                    If tag_nodi(i).ChildNodes(j).Name = "ScontoMaggiorazione" Then
                        For k = 0 To tag_nodi(i).ChildNodes(j).ChildNodes.Count - 1
                            ' Every Percentuale or Importo value inside a ScontoMaggiorazione is
                            ' chained into one text: a first value of 10 gives "10", and a second
                            ' value of 5 makes it "10+5".
                            If tag_nodi(i).ChildNodes(j).ChildNodes(k).Name = "Percentuale" Or tag_nodi(i).ChildNodes(j).ChildNodes(k).Name = "Importo" Then
                                If percentuale_sconto = "" Then
                                    Dim sconto As Double = Replace(tag_nodi(i).ChildNodes(j).ChildNodes(k).InnerText, ".", ",")
                                    percentuale_sconto = sconto
                                Else
                                    Dim sconto As Double = Replace(tag_nodi(i).ChildNodes(j).ChildNodes(k).InnerText, ".", ",")
                                    percentuale_sconto += "+" & sconto
                                End If
                            End If
                        Next
                    End If
                Next
                Dim info_rigo As New tabella_righe_documenti
                With info_rigo
                    ' The new line id comes from the row counter for the header's year, taken
                    ' before the insert.
                    .id_riga = mng_righe.contatore_record(info_testata.anno)
                    .fk_testata = info_testata.id_testata
                    .codice_articolo = codice
                    .codice_lotto = ""
                    .fk_lotto_confezionato = 0
                    .descrizione_imballo = ""
                    .fk_imballo = 0
                    .descrizione_recipiente = ""
                    .fk_recipiente = 0
                    .descrizione_articolo = descrizione
                    .um = um_descrizione
                    .fk_articolo = 0
                    .fkregistro = 0
                    .annata = ""
                    .pedane = 0
                    .colli1 = 0
                    .colli = 0
                    .peso_lordo = 0
                    ' The quantity is stored in peso_netto. The Double goes back to text and the
                    ' dot is again replaced with a comma.
                    .peso_netto = Replace(CDbl(quantita), ".", ",")
                    .prezzo_netto = Replace(CDbl(prezzo), ".", ",")

                    .sconto = percentuale_sconto

                    ' A single discount such as 10 is numeric and becomes 10%. A chained discount
                    ' such as 10+5 is not numeric and is left as it is.
                    If IsNumeric(.sconto) = True Then
                        .sconto += "%"
                    End If
                    Dim conteggio As New conteggio_documento

                    ' totale_rigo computes the net line amount from the quantity, the price and
                    ' the discount text built above.
                    .importo_netto = conteggio.totale_rigo(.peso_netto, .prezzo_netto, .sconto)
                    Dim info_aliquota_iva As New tabella_aliquote_iva
                    Dim mng_aliquotaiva As New manager_tabella_aliquoteiva(stringa_di_connesione)
                    info_aliquota_iva.iva = aliquota_iv
                    info_aliquota_iva.codice_iva = aliquota_natura
                    ' With no Natura code and a rate above zero, the VAT record is looked up by
                    ' rate. Otherwise, when a Natura code is present or the rate is zero, it is
                    ' looked up by code.
                    If aliquota_natura = "" And CDbl(aliquota_iv) > 0 Then
                        info_aliquota_iva = mng_aliquotaiva.dettagli_record_per_valore(info_aliquota_iva)
                    Else
                        info_aliquota_iva = mng_aliquotaiva.dettagli_record_per_codice_aliquota(info_aliquota_iva)
                    End If
                    ' When no VAT record matches, the line gets empty VAT fields and fk_iva 0, and
                    ' the check below then sets the tax to 0.
                    If IsNothing(info_aliquota_iva) = False Then
                        .codice_iva = info_aliquota_iva.codice_iva
                        .fk_iva = info_aliquota_iva.id_iva
                        .iva = info_aliquota_iva.iva
                        .descrizione_iva = info_aliquota_iva.descrizione_iva
                    Else
                        .codice_iva = ""
                        .fk_iva = 0
                        .iva = 0
                        .descrizione_iva = ""
                    End If
                    ' Tax is calculated only for lines linked to a VAT record.
                    If .fk_iva > 0 Then
                        .imposta = conteggio.imposta_iva_rigo(.importo_netto, .iva)
                    Else
                        .imposta = 0
                    End If

                    .note = True

                    .codice_nomeclatore = ""
                    .fk_nomeclatore = 0
                    .conteggio_acolli = False
                    .anno = info_testata.anno
                    .prezzo_acquisto = 0
                End With
                Dim manager_rigo As New manager_tabella_righe_documenti_righe_magazzino(stringa_di_connesione)
                ' The insert is committed only when it reports success, and the connection is
                ' closed either way. If the connection cannot be opened, the line is skipped
                ' without any message.
                If manager_rigo.apri_connessione = True Then
                    If manager_rigo.esegui_transazione_inserisci_rigo(info_rigo) = True Then manager_rigo.conferma_transazione()
                    manager_rigo.chiudi_connessione()
                End If
            Next
            ' Each invoice line was saved above; the grid is reloaded from the saved lines and the
            ' VAT totals are recomputed once, after all invoice lines have been processed.
            carica_righe()
            conteggio_iva(False)
        End If
    End Sub
End Class
