' Imports price-list data from an XML file the user picks, and manages the image file attached to
' the product shown on this form. The import reads the whole file into a DataSet and turns the
' rows of each recognised table into a list of typed records. It then passes all ten lists to a
' single save call, so nothing is saved until every table has been read. The image handlers keep a
' database field and a file on disk in step. Attaching writes the path first and copies the file
' second, and clears the field again if the copy fails. Removing clears the field and then deletes
' the file, and both image handlers depend on the form's nuovo flag and its info_articoli record.
Imports ixtelio
Imports System.IO
Imports System.Xml
Partial Public Class view_prodotti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mapping and saving happen in one pass inside one Try. Any exception while reading or mapping
    ''' a row stops the import before the save call, so a file with one bad row saves nothing and
    ''' the user sees only the exception message.
    ''' </summary>
    Private Sub importa_listino_xml()
        Try
            Dim apriFile As New OpenFileDialog
            ' Cancelling the dialog skips the whole import, but the cursor is still switched to
            ' waiting and then reset further down.
            Dim risp As DialogResult = apriFile.ShowDialog()

            Cursor = Cursors.WaitCursor
            If risp = Windows.Forms.DialogResult.OK Then
                Dim dati As New DataSet
                Dim impostazioni As New XmlReaderSettings
                ' The DTD is skipped, and with no resolver, external entities or schemas
                ' referenced by the file are not fetched. Only the document content reaches
                ' ReadXml.
                impostazioni.DtdProcessing = DtdProcessing.Ignore
                impostazioni.XmlResolver = Nothing
                Using lettore As XmlReader = XmlReader.Create(apriFile.FileName, impostazioni)
                    ' ReadXml infers the tables from the XML itself: each repeated element becomes
                    ' a table named after that element, and its child elements become columns. A
                    ' table missing from the file simply leaves its list empty.
                    dati.ReadXml(lettore)
                End Using
                ' There is one list per table, filled by the loop below and passed together, in
                ' this exact order, to the save call.
                Dim listino_articoli As New List(Of tabella_articoli)
                Dim listino_unita_misura As New List(Of tabella_unita_misura)
                Dim listino_aliquote_iva As New List(Of tabella_aliquote_iva)
                Dim listino_categorie_sian As New List(Of tabella_categorie_sian)
                Dim listino_origine_sian As New List(Of tabella_origine_sian)
                Dim listino_origine_specifica_sian As New List(Of tabella_origine_specifica_sian)
                Dim listino_cultivar As New List(Of tabella_cultivar)
                Dim listino_registro_movimenti As New List(Of tabella_registro_movimenti)
                Dim listino_taglie_colori As New List(Of tabella_taglie_colori)
                Dim listino_scalarino As New List(Of tabella_scalarino)

                For tabella = 0 To dati.Tables.Count - 1
                    ' Tables are matched by exact, case-sensitive name. Any other table in the
                    ' file is ignored without warning.
                    Select Case dati.Tables(tabella).TableName
                        Case "articoli"
                            For r = 0 To dati.Tables(tabella).Rows.Count - 1
                                Dim articolo As New tabella_articoli

                                ' Item looks up each column by name, so a file lacking any listed
                                ' column throws an ArgumentException that lands in the outer
                                ' Catch. Values are assigned as read and converted implicitly to
                                ' each field's type.
                                articolo.id_prodotto = dati.Tables(tabella).Rows(r).Item("id_prodotto")
                                articolo.codice = dati.Tables(tabella).Rows(r).Item("codice")
                                articolo.descrizione = dati.Tables(tabella).Rows(r).Item("descrizione")
                                ' XML column names often differ from field names here and below
                                ' (fk_um goes into fk_idum, annotazioni into annotazione, pz1 into
                                ' prezzo1). Renaming a field or an XML element therefore means
                                ' editing this mapping.
                                articolo.fk_idum = dati.Tables(tabella).Rows(r).Item("fk_um")
                                articolo.prezzo_acquistonetto = dati.Tables(tabella).Rows(r).Item("prezzo_acquisto_netto")
                                articolo.prezzo_acquistoivato = dati.Tables(tabella).Rows(r).Item("prezzo_acquisto_ivato")
                                articolo.fk_idiva = dati.Tables(tabella).Rows(r).Item("fk_iva")
                                ' These two fields are not read from the file, so every imported
                                ' article gets 0 for both.
                                articolo.fk_idanagrafica = 0
                                articolo.codice_fornitore = 0
                                articolo.scorta_minima = dati.Tables(tabella).Rows(r).Item("scorta_minima")
                                articolo.riordino = dati.Tables(tabella).Rows(r).Item("riordino")
                                articolo.barcode = dati.Tables(tabella).Rows(r).Item("barcode")
                                articolo.annotazione = dati.Tables(tabella).Rows(r).Item("annotazioni")
                                articolo.blocca_prezzo = dati.Tables(tabella).Rows(r).Item("blocca_prezzo")
                                articolo.prezzo_vendita_netto = dati.Tables(tabella).Rows(r).Item("prezzo_netto_vendita")
                                articolo.fk_categoria_sian = dati.Tables(tabella).Rows(r).Item("fk_idcatsian")
                                articolo.descrizione_categoria_sian = dati.Tables(tabella).Rows(r).Item("dscatsian")
                                articolo.fk_origine_sian = dati.Tables(tabella).Rows(r).Item("fk_idorsian")
                                articolo.descrizione_origine_sian = dati.Tables(tabella).Rows(r).Item("dsorsian")
                                articolo.descrizione_origine_specifica_sian = dati.Tables(tabella).Rows(r).Item("dsorsp")
                                articolo.prima_spremitura = dati.Tables(tabella).Rows(r).Item("psp")
                                articolo.estratto_a_freddo = dati.Tables(tabella).Rows(r).Item("ef")


                                articolo.biologico = dati.Tables(tabella).Rows(r).Item("bio")
                                articolo.fk_cultivar = dati.Tables(tabella).Rows(r).Item("fkcultivar")
                                articolo.fkregistro = dati.Tables(tabella).Rows(r).Item("fkregistro")
                                articolo.codice_lotto = dati.Tables(tabella).Rows(r).Item("codlottoconf")
                                articolo.conto_terzi = dati.Tables(tabella).Rows(r).Item("ct")
                                articolo.in_conversione = dati.Tables(tabella).Rows(r).Item("incv")
                                articolo.sian = dati.Tables(tabella).Rows(r).Item("artsian")
                                articolo.prezzo1 = dati.Tables(tabella).Rows(r).Item("pz1")
                                articolo.prezzo2 = dati.Tables(tabella).Rows(r).Item("pz2")
                                articolo.prezzo3 = dati.Tables(tabella).Rows(r).Item("pz3")
                                articolo.prezzo4 = dati.Tables(tabella).Rows(r).Item("pz4")
                                articolo.prezzo5 = dati.Tables(tabella).Rows(r).Item("pz5")
                                articolo.prezzo6 = dati.Tables(tabella).Rows(r).Item("pz6")
                                articolo.prezzo7 = dati.Tables(tabella).Rows(r).Item("pz7")
                                articolo.prezzo8 = dati.Tables(tabella).Rows(r).Item("pz8")
                                articolo.prezzo9 = dati.Tables(tabella).Rows(r).Item("pz9")
                                articolo.ivato_1 = dati.Tables(tabella).Rows(r).Item("iv1")
                                articolo.ivato_2 = dati.Tables(tabella).Rows(r).Item("iv2")
                                articolo.ivato_3 = dati.Tables(tabella).Rows(r).Item("iv3")
                                articolo.ivato_4 = dati.Tables(tabella).Rows(r).Item("iv4")
                                articolo.ivato_5 = dati.Tables(tabella).Rows(r).Item("iv5")
                                articolo.ivato_6 = dati.Tables(tabella).Rows(r).Item("iv6")
                                articolo.ivato_7 = dati.Tables(tabella).Rows(r).Item("iv7")
                                articolo.ivato_8 = dati.Tables(tabella).Rows(r).Item("iv8")
                                articolo.ivato_9 = dati.Tables(tabella).Rows(r).Item("iv9")
                                articolo.descrizione_cmr = dati.Tables(tabella).Rows(r).Item("dscmr")
                                articolo.nomeclatura = dati.Tables(tabella).Rows(r).Item("nmcl")
                                articolo.peso = dati.Tables(tabella).Rows(r).Item("peso")
                                articolo.pred_acqua = dati.Tables(tabella).Rows(r).Item("predacqua")
                                articolo.pred_dop = dati.Tables(tabella).Rows(r).Item("preddop")
                                articolo.pred_bio = dati.Tables(tabella).Rows(r).Item("predbio")
                                ' ToString turns a DBNull into an empty string, so these four
                                ' columns may be empty or absent in a row without breaking the
                                ' assignment.
                                articolo.colore = dati.Tables(tabella).Rows(r).Item("pcolore").ToString()
                                articolo.scalarino = dati.Tables(tabella).Rows(r).Item("pscalarino").ToString()
                                articolo.tipo_listino = dati.Tables(tabella).Rows(r).Item("tiplst").ToString()
                                articolo.path_articolo = dati.Tables(tabella).Rows(r).Item("pathart").ToString()
                                listino_articoli.Add(articolo)
                                ' Clearing the local variable does not affect the list, which
                                ' keeps its own reference to the record.
                                articolo = Nothing
                            Next
                        Case "unita_misura"
                            For r = 0 To dati.Tables(tabella).Rows.Count - 1
                                Dim unita_misura As New tabella_unita_misura

                                unita_misura.id_um = dati.Tables(tabella).Rows(r).Item("id_um")
                                unita_misura.descrizione_um = dati.Tables(tabella).Rows(r).Item("descrizione_um")
                                ' Both unita_misura and aliquote_iva read their default flag from
                                ' a column named pred, whereas registro_movimenti uses predr.
                                unita_misura.predefinito = dati.Tables(tabella).Rows(r).Item("pred")
                                listino_unita_misura.Add(unita_misura)
                                unita_misura = Nothing
                            Next
                        Case "aliquote_iva"
                            For r = 0 To dati.Tables(tabella).Rows.Count - 1
                                Dim aliquota As New tabella_aliquote_iva

                                aliquota.id_iva = dati.Tables(tabella).Rows(r).Item("id_iva")
                                aliquota.codice_iva = dati.Tables(tabella).Rows(r).Item("codice_iva")
                                aliquota.iva = dati.Tables(tabella).Rows(r).Item("iva")
                                aliquota.descrizione_iva = dati.Tables(tabella).Rows(r).Item("descrizione_iva")
                                aliquota.predefinita = dati.Tables(tabella).Rows(r).Item("pred")
                                ' As with the text columns of articoli, ToString lets an absent
                                ' reparto value become an empty string.
                                aliquota.reparto = dati.Tables(tabella).Rows(r).Item("reparto").ToString
                                listino_aliquote_iva.Add(aliquota)
                                aliquota = Nothing
                            Next
                        Case "categorie_sian"
                            For r = 0 To dati.Tables(tabella).Rows.Count - 1
                                Dim categoria_sian As New tabella_categorie_sian

                                ' The three SIAN lookup tables share the column names id,
                                ' descrizione and idsian. Which list a row goes into depends only
                                ' on the table name.
                                categoria_sian.id_categoria = dati.Tables(tabella).Rows(r).Item("id")
                                categoria_sian.descrizione_categoria = dati.Tables(tabella).Rows(r).Item("descrizione")
                                categoria_sian.id_sian = dati.Tables(tabella).Rows(r).Item("idsian")
                                listino_categorie_sian.Add(categoria_sian)
                                categoria_sian = Nothing
                            Next
                        Case "origine_sian"
                            For r = 0 To dati.Tables(tabella).Rows.Count - 1
                                Dim origine_sian As New tabella_origine_sian

                                origine_sian.id_origine = dati.Tables(tabella).Rows(r).Item("id")
                                origine_sian.id_sian = dati.Tables(tabella).Rows(r).Item("idsian")
                                origine_sian.descrizione_origine = dati.Tables(tabella).Rows(r).Item("descrizione")
                                origine_sian.carica_origine_specifica = dati.Tables(tabella).Rows(r).Item("origine_specifica")
                                listino_origine_sian.Add(origine_sian)
                                origine_sian = Nothing
                            Next
                        Case "origine_specifica_sian"
                            For r = 0 To dati.Tables(tabella).Rows.Count - 1
                                Dim origine_specifica_sian As New tabella_origine_specifica_sian

                                origine_specifica_sian.id_origine_specifica = dati.Tables(tabella).Rows(r).Item("id")
                                origine_specifica_sian.descrizione_origine_specifica = dati.Tables(tabella).Rows(r).Item("descrizione")
                                origine_specifica_sian.id_sian = dati.Tables(tabella).Rows(r).Item("idsian")
                                listino_origine_specifica_sian.Add(origine_specifica_sian)
                                origine_specifica_sian = Nothing
                            Next
                        Case "cultivar"
                            For r = 0 To dati.Tables(tabella).Rows.Count - 1
                                Dim cultivar As New tabella_cultivar

                                cultivar.id_cultivar = dati.Tables(tabella).Rows(r).Item("id_cultivar")
                                cultivar.descrizione_cultivar = dati.Tables(tabella).Rows(r).Item("descrizione_cultivar")
                                listino_cultivar.Add(cultivar)
                                cultivar = Nothing
                            Next
                        Case "registro_movimenti"
                            For r = 0 To dati.Tables(tabella).Rows.Count - 1
                                Dim registro_movimento As New tabella_registro_movimenti

                                registro_movimento.id_registro = dati.Tables(tabella).Rows(r).Item("id_registro")
                                registro_movimento.descrizione = dati.Tables(tabella).Rows(r).Item("descrizione_registro")
                                registro_movimento.um = dati.Tables(tabella).Rows(r).Item("usoum")
                                registro_movimento.recipienti = dati.Tables(tabella).Rows(r).Item("rec")
                                registro_movimento.lotto_confezionamento = dati.Tables(tabella).Rows(r).Item("conf")
                                registro_movimento.olive = dati.Tables(tabella).Rows(r).Item("olive")
                                registro_movimento.sansa = dati.Tables(tabella).Rows(r).Item("sansa")
                                registro_movimento.predefinito = dati.Tables(tabella).Rows(r).Item("predr")
                                listino_registro_movimenti.Add(registro_movimento)
                                registro_movimento = Nothing
                            Next
                        Case "taglie_colori"
                            For r = 0 To dati.Tables(tabella).Rows.Count - 1
                                Dim taglia_colore As New tabella_taglie_colori

                                ' Rows link to an article through fkart. Nothing here checks that
                                ' the referenced article is present in the same file.
                                taglia_colore.fk_articolo = dati.Tables(tabella).Rows(r).Item("fkart")
                                taglia_colore.taglia = dati.Tables(tabella).Rows(r).Item("taglia")
                                taglia_colore.colore = dati.Tables(tabella).Rows(r).Item("colore")
                                taglia_colore.barcode = dati.Tables(tabella).Rows(r).Item("codbarre")
                                listino_taglie_colori.Add(taglia_colore)
                                taglia_colore = Nothing
                            Next
                        Case "scalarino"
                            For r = 0 To dati.Tables(tabella).Rows.Count - 1
                                Dim articolo_scalarino As New tabella_scalarino

                                articolo_scalarino.id = dati.Tables(tabella).Rows(r).Item("id")
                                articolo_scalarino.scalarino = dati.Tables(tabella).Rows(r).Item("descrizione")
                                listino_scalarino.Add(articolo_scalarino)
                                articolo_scalarino = Nothing
                            Next
                    End Select
                Next
                ' The ten lists go to one call by position, and their order must match its
                ' parameters. Only a True result produces a confirmation. A False result ends
                ' silently, and an exception inside the call is shown by the Catch below.
                If mng.salva_importazione_xml(listino_articoli, listino_unita_misura, listino_aliquote_iva, listino_categorie_sian, listino_origine_sian, listino_origine_specifica_sian, listino_cultivar, listino_registro_movimenti, listino_taglie_colori, listino_scalarino) Then
                    MsgBox("Importazione avvenuta con successo", MsgBoxStyle.Information, "DrateZo")
                End If
            End If
            ' This line runs after a finished import and also after a cancelled dialog, since the
            ' wait cursor was set before the OK check.
            Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is restored here too, because an exception skips the reset above.
            Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub txtpzacq_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpzacq.TextChanged

    End Sub
    ''' <summary>
    ''' Attaches a PNG to the current product by storing its destination path in the database and
    ''' copying the file into the company's image folder. It works only on a saved product whose
    ''' preview is empty, so an existing picture must first be removed through the other link.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If nuovo = False Then
            If Not IsNothing(PictureBox1.Image) Then
                MsgBox("Attenzione rimuovere prima la vecchia immagine", MsgBoxStyle.Exclamation, "DrateZo")
            Else
                Dim apriFile As New OpenFileDialog

                Dim az As New tabella_azienda
                ' The image folder is read from the company record with id 1, and that fixed id is
                ' the only one consulted.
                az.id_azienda = 1
                Dim mng_az As New manager_tabella_azienda(stringa_di_connesione)
                az = mng_az.dettagli_record(az)

                ' An empty folder setting stops the handler here, before the file dialog opens.
                If az.patharticoli = "" Then
                    MsgBox("Configurare il percorso dove salvare le immagini", MsgBoxStyle.Critical, "DrateZo")
                    az = Nothing
                    Exit Sub
                End If
                mng_az = Nothing

                ' The filter limits the dialog to .png files, so the extension kept below is
                ' normally .png.
                apriFile.Filter = "png |*.png"
                If apriFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    ' The stored name is the product id plus the chosen file's extension. For
                    ' example, folder C:\img, product 42 and file foto.png give C:\img/42.png. The
                    ' original file name is not kept.
                    Dim nomefile As String = Path.GetFileName(apriFile.FileName)
                    Dim estensione As String = Path.GetExtension(nomefile)
                    info_articoli.path_articolo = az.patharticoli & "/" & info_articoli.id_prodotto & estensione
                    az = Nothing
                    Dim mng_articoli As New manager_tabella_articoli(stringa_di_connesione)
                    ' The new path is written to the database before the copy. If this call
                    ' returns False, nothing is copied and the in-memory path is cleared. If the
                    ' copy throws, the same call is made again with an empty path, so the record
                    ' does not point at a file that was never written.
                    If mng_articoli.aggiornamento_rimuovi_immagine(info_articoli) Then
                        Try
                            FileCopy(apriFile.FileName, info_articoli.path_articolo)
                        Catch ex As Exception
                            info_articoli.path_articolo = ""
                            Call mng_articoli.aggiornamento_rimuovi_immagine(info_articoli)
                            mng_articoli = Nothing
                            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
                            Exit Sub
                        End Try
                        ' The preview is loaded from the file the user picked, not from the copy.
                        ' Image.FromFile keeps that source file locked until the image is
                        ' disposed.
                        PictureBox1.Image = Image.FromFile(apriFile.FileName)
                    Else
                        info_articoli.path_articolo = ""
                    End If
                    mng_articoli = Nothing
                End If
            End If
        Else
            ' A new, unsaved product has no id yet, and the id is needed to name the stored file.
            MsgBox("Salvare prima il contatto", MsgBoxStyle.Exclamation, "DrateZo")
        End If
    End Sub
    ''' <summary>
    ''' Clears the product's image in three places: the database field, the preview and the file on
    ''' disk. Confirmation comes first, and any answer other than Yes changes nothing.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Dim risp As Integer = MsgBox("Sei sicuro di voler rimuovere l'immagine", MsgBoxStyle.YesNo, "DrateZo")
        If risp = MsgBoxResult.Yes Then
            If Not nuovo Then
                ' A fresh record carries only the id and an empty path, so the rest of
                ' info_articoli is not sent with the update. For a new product the database step
                ' is skipped, but the preview and file steps still run.
                Dim articolo As New tabella_articoli
                articolo.id_prodotto = info_articoli.id_prodotto
                articolo.path_articolo = ""
                Dim mng_articoli As New manager_tabella_articoli(stringa_di_connesione)
                Call mng_articoli.aggiornamento_rimuovi_immagine(articolo)
                articolo = Nothing
                mng_articoli = Nothing
            End If
            ' The picture box is detached before disposal so it never draws a disposed image.
            ' Disposing also releases the file lock held by an image created with Image.FromFile.
            Dim vecchia_immagine As Image = PictureBox1.Image
            PictureBox1.Image = Nothing
            If vecchia_immagine IsNot Nothing Then vecchia_immagine.Dispose()
            ' The file is deleted through the path still held in info_articoli, which is why that
            ' path is cleared only afterwards. File.Delete does not throw when the file is already
            ' missing.
            If Not String.IsNullOrEmpty(info_articoli.path_articolo) Then
                File.Delete(info_articoli.path_articolo)
            End If
            info_articoli.path_articolo = ""
        End If
    End Sub

    ''' <summary>
    ''' Button6 and Button7 only forward to the two list loaders and read or set nothing themselves.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        carica_listini()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        carica_listini_acquisto()
    End Sub
End Class
