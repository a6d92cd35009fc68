Imports ixtelio
Imports System.Xml
Partial Public Class view_prodotti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the Ce.Di. price list, an XML file in the layout of esporta_listino_xml, and saves
    ''' its articles and SIAN categories with salva_importazione_cedi: articles are matched on
    ''' their code (updated when the code exists, added otherwise) instead of on their id, so the
    ''' Ce.Di. codes can be loaded over the articles already here. Any error ends the import before
    ''' the save, so nothing is written.
    ''' </summary>
    Private Sub importa_listino_cedi()
        ' Every step from the dialog to the save sits in one Try, so a failure anywhere lands in
        ' the Catch below, which restores the cursor and shows the error.
        Try
            Dim apriFile As New OpenFileDialog
            Dim risp As DialogResult = apriFile.ShowDialog()
            ' The wait cursor is set before the dialog result is checked, so it also appears after
            ' Cancel. The reset after the If block restores it on that path.
            Cursor = Cursors.WaitCursor
            If risp = Windows.Forms.DialogResult.OK Then
                Dim dati As New DataSet
                Dim impostazioni As New XmlReaderSettings
                ' DTDs are ignored and no resolver is set, so a DOCTYPE in the file is skipped
                ' instead of rejected, and no external entity or resource is loaded during the
                ' read.
                impostazioni.DtdProcessing = DtdProcessing.Ignore
                impostazioni.XmlResolver = Nothing
                Using lettore As XmlReader = XmlReader.Create(apriFile.FileName, impostazioni)
                    ' With no schema in the file, ReadXml infers one: each element name becomes a
                    ' table and each field a String column. The assignments below convert that
                    ' text to the property types, and text that does not convert throws and ends
                    ' the import.
                    dati.ReadXml(lettore)
                End Using
                Dim listino_articoli As New List(Of tabella_articoli)
                Dim listino_categorie_sian As New List(Of tabella_categorie_sian)

                ' Only tables named articoli and categorie_sian are read; any other table in the
                ' file is skipped. A table missing from the file leaves its list empty, and the
                ' save is still called with it.
                For tabella = 0 To dati.Tables.Count - 1
                    Select Case dati.Tables(tabella).TableName
                        Case "articoli"
                            For Each riga As DataRow In dati.Tables(tabella).Rows
                                Dim articolo As New tabella_articoli
                                With articolo
                                    ' id_prodotto is never read from the file, so the code is the
                                    ' only identifying value set on each article. Item throws when
                                    ' the inferred table lacks the column, and a column present in
                                    ' only some rows yields DBNull, which these plain assignments
                                    ' cannot convert.
                                    .codice = riga.Item("codice")
                                    .descrizione = riga.Item("descrizione")
                                    .fk_idum = riga.Item("fk_um")
                                    .prezzo_acquistonetto = riga.Item("prezzo_acquisto_netto")
                                    .prezzo_acquistoivato = riga.Item("prezzo_acquisto_ivato")
                                    .fk_idiva = riga.Item("fk_iva")
                                    ' The supplier link is not taken from the file, as in the
                                    ' price list import.
                                    .fk_idanagrafica = 0
                                    .codice_fornitore = 0
                                    .scorta_minima = riga.Item("scorta_minima")
                                    .riordino = riga.Item("riordino")
                                    .barcode = riga.Item("barcode")
                                    .annotazione = riga.Item("annotazioni")
                                    .blocca_prezzo = riga.Item("blocca_prezzo")
                                    .prezzo_vendita_netto = riga.Item("prezzo_netto_vendita")
                                    .fk_categoria_sian = riga.Item("fk_idcatsian")
                                    .descrizione_categoria_sian = riga.Item("dscatsian")
                                    .fk_origine_sian = riga.Item("fk_idorsian")
                                    .descrizione_origine_sian = riga.Item("dsorsian")
                                    .descrizione_origine_specifica_sian = riga.Item("dsorsp")
                                    .prima_spremitura = riga.Item("psp")
                                    .estratto_a_freddo = riga.Item("ef")
                                    .biologico = riga.Item("bio")
                                    .fk_cultivar = riga.Item("fkcultivar")
                                    .fkregistro = riga.Item("fkregistro")
                                    .codice_lotto = riga.Item("codlottoconf")
                                    .conto_terzi = riga.Item("ct")
                                    .in_conversione = riga.Item("incv")
                                    .sian = riga.Item("artsian")
                                    .prezzo1 = riga.Item("pz1")
                                    .prezzo2 = riga.Item("pz2")
                                    .prezzo3 = riga.Item("pz3")
                                    .prezzo4 = riga.Item("pz4")
                                    .prezzo5 = riga.Item("pz5")
                                    .prezzo6 = riga.Item("pz6")
                                    .prezzo7 = riga.Item("pz7")
                                    .prezzo8 = riga.Item("pz8")
                                    .prezzo9 = riga.Item("pz9")
                                    .ivato_1 = riga.Item("iv1")
                                    .ivato_2 = riga.Item("iv2")
                                    .ivato_3 = riga.Item("iv3")
                                    .ivato_4 = riga.Item("iv4")
                                    .ivato_5 = riga.Item("iv5")
                                    .ivato_6 = riga.Item("iv6")
                                    .ivato_7 = riga.Item("iv7")
                                    .ivato_8 = riga.Item("iv8")
                                    .ivato_9 = riga.Item("iv9")
                                    .descrizione_cmr = riga.Item("dscmr")
                                    .nomeclatura = riga.Item("nmcl")
                                    .peso = riga.Item("peso")
                                    .pred_acqua = riga.Item("predacqua")
                                    .pred_dop = riga.Item("preddop")
                                    .pred_bio = riga.Item("predbio")
                                    ' ToString turns DBNull into an empty string, so only these
                                    ' three fields tolerate rows without the element. pathart is
                                    ' not read here, so no image path is set on imported articles.
                                    .colore = riga.Item("pcolore").ToString()
                                    .scalarino = riga.Item("pscalarino").ToString()
                                    .tipo_listino = riga.Item("tiplst").ToString()
                                End With
                                listino_articoli.Add(articolo)
                            Next
                        Case "categorie_sian"
                            For Each riga As DataRow In dati.Tables(tabella).Rows
                                Dim categoria_sian As New tabella_categorie_sian
                                ' All three fields must be present in every row. For example, a
                                ' row without idsian gives DBNull, the assignment throws, and no
                                ' categories or articles are saved.
                                categoria_sian.id_categoria = riga.Item("id")
                                categoria_sian.descrizione_categoria = riga.Item("descrizione")
                                categoria_sian.id_sian = riga.Item("idsian")
                                listino_categorie_sian.Add(categoria_sian)
                            Next
                    End Select
                Next
                ' This is the only write. Both lists are passed even when empty, and a False
                ' result ends the import without any message.
                If mng.salva_importazione_cedi(listino_articoli, listino_categorie_sian) Then
                    MsgBox("Importazione avvenuta con successo", MsgBoxStyle.Information, "DrateZo")
                End If
            End If
            ' Reached after both OK and Cancel, so without an exception the cursor is always
            ' restored before the method returns.
            Cursor = Cursors.Default
        Catch ex As Exception
            Cursor = Cursors.Default
            ' Only the exception text is shown. It does not say which row or column caused the
            ' failure.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

End Class
