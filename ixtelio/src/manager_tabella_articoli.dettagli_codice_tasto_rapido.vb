' Loads article records from the articoli table through OleDb. dettagli_record_per_codice looks up
' one article by its code and joins the lookup tables to get their descriptions. It then copies
' every column into a new tabella_articoli, turning non-numeric keys and prices into 0.
' dettagli_record_tasto_rapido returns the id_prodotto of an article flagged in one of the f2 to
' f5 columns. Both methods write their SQL into the class-level query field and open their own
' connection from stringa_di_connesione. On an exception each shows a message box and returns an
' empty result (Nothing or 0) instead of rethrowing.
Imports System.Data.OleDb

Partial Public Class manager_tabella_articoli
    'stringa di connessione


    Public Function dettagli_record_per_codice(ByVal obj As tabella_articoli) As tabella_articoli

        ' Stays Nothing when no article has the given code or when any step fails, so callers must
        ' check the result for Nothing.
        Dim dettagli_articolo As tabella_articoli = Nothing
        ' Declared outside the Try so the Finally block can still release the reader and the
        ' connection if the query or the field copying throws.
        Dim conn As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try

            ' Column aliases such as cdart, fk_cat and ds_cat are the keys read back with
            ' reader.Item below, so renaming an alias here means changing the matching key too.
            query = "SELECT id_prodotto,articoli.codice AS cdart,articoli.descrizione AS dsart,"
            query &= "articoli.fk_categoria AS fk_cat,categorie.descrizione_categoria AS ds_cat,"
            query &= "fk_sottocategoria,sottocategorie.descrizione_sottocategoria AS ds_sottocat,"
            query &= "fk_um,unita_misura.descrizione_um AS ds_um,prezzo_acquisto_netto,"
            query &= "prezzo_acquisto_ivato,articoli.fk_iva AS fk_iv,AL1.codice_iva AS cod_iva,fk_anagrafica,"
            query &= "anagrafica.denominazione AS dn_anag,codice_fornitore,scorta_minima,riordino,barcode,annotazioni,"
            query &= "AL2.iva AS iva,AL3.descrizione_iva AS ds_iva,blocca_prezzo,prezzo_netto_vendita,"
            query &= "fk_idcatsian,fk_idorsian,dsorsp,psp,ef,bio,fkcultivar,cultivar.descrizione_cultivar AS ds_cultivar,fkregistro,registro_movimenti.descrizione_registro AS dsreg ,codlottoconf,"
            query &= "ct,incv,artsian,pz1,pz2,pz3,pz4,pz5,pz6,pz7,pz8,pz9,iv1,iv2,iv3,iv4,iv5,"
            query &= "iv6,iv7,iv8,iv9,dscmr,nmcl,peso,gczcash,predacqua,preddop,predbio,"
            query &= "categorie_sian.idsian AS idcodcatsian,categorie_sian.descrizione AS ds_catsian,"
            ' The ten opening parentheses each close after one of the following LEFT JOINs except
            ' the last, which nests the eleven joins pairwise; adding a join means adding one
            ' parenthesis here and one closing it.
            query &= "origine_sian.idsian AS idcodorsian,origine_sian.descrizione AS ds_orsian,pcolore,pscalarino,tiplst,pathart,f2,f3,f4,f5 FROM ((((((((((articoli "
            ' LEFT JOINs keep the article even when a foreign key has no match; the lookup columns
            ' then come back as DBNull, which the IsNumeric checks and the ToString calls (giving
            ' an empty string) absorb below.
            query &= " LEFT JOIN categorie ON articoli.fk_categoria=categorie.id_categoria)"
            query &= " LEFT JOIN sottocategorie ON articoli.fk_sottocategoria=sottocategorie.id_sottocategoria)"
            query &= " LEFT JOIN unita_misura ON articoli.fk_um=unita_misura.id_um)"
            ' aliquote_iva is joined three times on the same fk_iva key, as AL1, AL2 and AL3, and
            ' each alias supplies one column: codice_iva, iva and descrizione_iva.
            query &= " LEFT JOIN aliquote_iva AS AL1 ON articoli.fk_iva=AL1.id_iva)"
            query &= " LEFT JOIN anagrafica ON articoli.fk_anagrafica=anagrafica.id_anagrafica)"
            query &= " LEFT JOIN aliquote_iva AS AL2 ON articoli.fk_iva=AL2.id_iva)"
            query &= " LEFT JOIN aliquote_iva AS AL3 ON articoli.fk_iva=AL3.id_iva)"
            query &= " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar)"
            query &= " LEFT JOIN registro_movimenti ON articoli.fkregistro=registro_movimenti.id_registro)"
            query &= " LEFT JOIN categorie_sian ON articoli.fk_idcatsian=categorie_sian.id)"
            query &= " LEFT JOIN origine_sian ON articoli.fk_idorsian=origine_sian.id"
            ' Only the code filters the row, and only the first returned row is read below, so any
            ' further articles with the same code are ignored.
            query &= " WHERE articoli.codice=@articoli.codice"
            ' in join con la tabella articoli

            'istanza oggetto connessione
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim sql_command As New OleDbCommand
            'passaggio parametri
            function_dll.aggiungi_parametro(sql_command, "@articoli.codice", OleDb.OleDbType.VarChar, obj.codice)
            sql_command.Connection = conn
            sql_command.CommandText = query
            reader = sql_command.ExecuteReader()
            ' With no matching row the object is never created and the method returns Nothing.
            If reader.HasRows = True Then
                reader.Read()
                dettagli_articolo = New tabella_articoli
                With dettagli_articolo
                    .id_prodotto = reader.Item("id_prodotto")
                    .codice = reader.Item("cdart").ToString
                    .descrizione = reader.Item("dsart").ToString
                    ' IsNumeric is False for DBNull, so an article without a category gets 0
                    ' instead of raising a cast error; for example a NULL fk_categoria gives
                    ' fk_idcategoria = 0 and an empty descrizione_categoria.
                    If IsNumeric(reader.Item("fk_cat")) = True Then
                        .fk_idcategoria = reader.Item("fk_cat")
                    Else
                        .fk_idcategoria = 0
                    End If
                    .descrizione_categoria = reader.Item("ds_cat").ToString
                    If IsNumeric(reader.Item("fk_sottocategoria")) = True Then
                        .fk_idsottocategoria = reader.Item("fk_sottocategoria")
                    Else
                        .fk_idsottocategoria = 0
                    End If
                    .descrizione_sottocategoria = reader.Item("ds_sottocat").ToString
                    ' This key and the other columns assigned directly, without an IsNumeric
                    ' check, are converted as returned; if a conversion fails, the Catch discards
                    ' the partly filled object and the method returns Nothing.
                    .fk_idum = reader.Item("fk_um")
                    .descrizione_um = reader.Item("ds_um").ToString
                    .prezzo_acquistonetto = reader.Item("prezzo_acquisto_netto")
                    .prezzo_acquistoivato = reader.Item("prezzo_acquisto_ivato")
                    If IsNumeric(reader.Item("fk_iv")) = True Then
                        .fk_idiva = reader.Item("fk_iv")
                    Else
                        .fk_idiva = 0
                    End If
                    .cod_iva = reader.Item("cod_iva").ToString
                    .fk_idanagrafica = reader.Item("fk_anagrafica")
                    .denominazione_anagrafica = reader.Item("dn_anag").ToString
                    .codice_fornitore = reader.Item("codice_fornitore").ToString
                    .scorta_minima = reader.Item("scorta_minima")
                    .riordino = reader.Item("riordino")
                    .barcode = reader.Item("barcode").ToString
                    .annotazione = reader.Item("annotazioni").ToString

                    If IsNumeric(reader.Item("iva")) = True Then
                        .iva = reader.Item("iva")
                    Else
                        .iva = 0
                    End If
                    .descrizione_iva = reader.Item("ds_iva").ToString
                    ' Must come after the id_prodotto assignment because it passes .id_prodotto;
                    ' it also reuses the open connection while the reader is still positioned on
                    ' the row.
                    .giacenza = giacenza(.id_prodotto, .fk_magazzino, conn)
                    .blocca_prezzo = reader.Item("blocca_prezzo")
                    .prezzo_vendita_netto = reader.Item("prezzo_netto_vendita")
                    If IsNumeric(reader.Item("fk_idcatsian")) = True Then
                        .fk_categoria_sian = reader.Item("fk_idcatsian")
                    Else
                        .fk_categoria_sian = 0
                    End If
                    .descrizione_categoria_sian = reader.Item("ds_catsian").ToString
                    If IsNumeric(reader.Item("fk_idorsian")) = True Then
                        .fk_origine_sian = reader.Item("fk_idorsian")
                    Else
                        .fk_origine_sian = 0
                    End If

                    .descrizione_origine_sian = reader.Item("ds_orsian").ToString
                    .descrizione_origine_specifica_sian = reader.Item("dsorsp").ToString
                    .prima_spremitura = reader.Item("psp")
                    .estratto_a_freddo = reader.Item("ef")
                    .biologico = reader.Item("bio")
                    .fk_cultivar = reader.Item("fkcultivar")
                    .descrizione_cultivar = reader.Item("ds_cultivar").ToString
                    .fkregistro = reader.Item("fkregistro")
                    .descrizione_registro = reader.Item("dsreg").ToString
                    .codice_lotto = reader.Item("codlottoconf").ToString
                    .conto_terzi = reader.Item("ct")
                    .in_conversione = reader.Item("incv")
                    .sian = reader.Item("artsian")
                    ' Each of the nine list prices pz1 to pz9 falls back to 0 when the stored
                    ' value is not numeric, while the iv1 to iv9 values below are copied without a
                    ' check.
                    If IsNumeric(reader.Item("pz1")) = True Then
                        .prezzo1 = reader.Item("pz1")
                    Else
                        .prezzo1 = 0
                    End If
                    If IsNumeric(reader.Item("pz2")) = True Then
                        .prezzo2 = reader.Item("pz2")
                    Else
                        .prezzo2 = 0
                    End If
                    If IsNumeric(reader.Item("pz3")) = True Then
                        .prezzo3 = reader.Item("pz3")
                    Else
                        .prezzo3 = 0
                    End If
                    If IsNumeric(reader.Item("pz4")) = True Then
                        .prezzo4 = reader.Item("pz4")
                    Else
                        .prezzo4 = 0
                    End If
                    If IsNumeric(reader.Item("pz5")) = True Then
                        .prezzo5 = reader.Item("pz5")
                    Else
                        .prezzo5 = 0
                    End If
                    If IsNumeric(reader.Item("pz6")) = True Then
                        .prezzo6 = reader.Item("pz6")
                    Else
                        .prezzo6 = 0
                    End If
                    If IsNumeric(reader.Item("pz7")) = True Then
                        .prezzo7 = reader.Item("pz7")
                    Else
                        .prezzo7 = 0
                    End If
                    If IsNumeric(reader.Item("pz8")) = True Then
                        .prezzo8 = reader.Item("pz8")
                    Else
                        .prezzo8 = 0
                    End If
                    If IsNumeric(reader.Item("pz9")) = True Then
                        .prezzo9 = reader.Item("pz9")
                    Else
                        .prezzo9 = 0
                    End If

                    .ivato_1 = reader.Item("iv1")
                    .ivato_2 = reader.Item("iv2")
                    .ivato_3 = reader.Item("iv3")
                    .ivato_4 = reader.Item("iv4")
                    .ivato_5 = reader.Item("iv5")
                    .ivato_6 = reader.Item("iv6")
                    .ivato_7 = reader.Item("iv7")
                    .ivato_8 = reader.Item("iv8")
                    .ivato_9 = reader.Item("iv9")
                    .descrizione_cmr = reader.Item("dscmr").ToString
                    .nomeclatura = reader.Item("nmcl").ToString
                    If IsNumeric(reader.Item("peso")) = True Then
                        .peso = reader.Item("peso")
                    Else
                        .peso = 0
                    End If
                    If IsNumeric(reader.Item("gczcash")) = True Then
                        .giacenza_cash = reader.Item("gczcash")
                    Else
                        .giacenza_cash = 0
                    End If
                    .pred_acqua = reader.Item("predacqua")
                    .pred_dop = reader.Item("preddop")
                    .pred_bio = reader.Item("predbio")
                    If IsNumeric(reader.Item("idcodcatsian")) = True Then
                        .codice_categoria_sian = reader.Item("idcodcatsian")
                    Else
                        .codice_categoria_sian = 0
                    End If
                    If IsNumeric(reader.Item("idcodorsian")) = True Then
                        .codice_origine_sian = reader.Item("idcodorsian")
                    Else
                        .codice_origine_sian = 0
                    End If
                    .colore = reader.Item("pcolore").ToString
                    .scalarino = reader.Item("pscalarino").ToString
                    .tipo_listino = reader.Item("tiplst").ToString
                    .path_articolo = reader.Item("pathart").ToString
                    ' f2 to f5 are the flag columns that dettagli_record_tasto_rapido filters on.
                    .f2 = reader.Item("f2")
                    .f3 = reader.Item("f3")
                    .f4 = reader.Item("f4")
                    .f5 = reader.Item("f5")

                End With
            End If

            ' On success the resources are released and the variables are set to Nothing, so the
            ' Finally block finds nothing left to close.
            reader.Close()
            reader = Nothing
            sql_command.Dispose()
            sql_command = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            ' Errors are reported to the user here instead of being rethrown, so the caller sees
            ' only a Nothing result.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            dettagli_articolo = Nothing
        Finally
            ' Matters after a failure part-way through, when it closes whatever reader and
            ' connection were still open.
            If reader IsNot Nothing Then reader.Close()
            If conn IsNot Nothing Then conn.Dispose()
        End Try
        Return dettagli_articolo
    End Function
    ''' <summary>
    ''' Returns the id_prodotto of an article whose flag column matches idtst, or 0 when none is
    ''' flagged or an error occurs.
    ''' </summary>
    Public Function dettagli_record_tasto_rapido(ByVal idtst As Byte) As Integer

        Dim fk_codice As Integer = 0
        Try
            ' idtst 2 to 5 picks the column f2 to f5; for example, idtst 3 selects the articles
            ' with f3=true.
            Select Case idtst
                Case 2
                    query = "SELECT id_prodotto FROM articoli WHERE f2=true"
                Case 3
                    query = "SELECT id_prodotto FROM articoli WHERE f3=true"
                Case 4
                    query = "SELECT id_prodotto FROM articoli WHERE f4=true"
                Case 5
                    query = "SELECT id_prodotto FROM articoli WHERE f5=true"
            End Select

            Dim conn As New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim sql_command As New OleDbCommand
            sql_command.Connection = conn
            sql_command.CommandText = query
            ' ExecuteScalar returns the first column of the first row; with no ORDER BY, the query
            ' does not fix which flagged article comes first. When no article has the flag it
            ' returns Nothing, which converts to 0 for the Integer.
            fk_codice = sql_command.ExecuteScalar
            sql_command.Dispose()
            sql_command = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' 0 is returned both on an error and when no article carries the flag.
            fk_codice = 0
        End Try
        Return fk_codice

    End Function
End Class
