' Loads one article record as a fully filled tabella_articoli, looked up either by its numeric id
' or, when no id is given, by its barcode. The method builds a single SELECT in the class-level
' query field, joining the article table to its lookup tables so descriptions arrive alongside the
' foreign keys. It then binds exactly one parameter and reads at most one row. Stock quantity
' comes from the giacenza helper, which receives the same open connection. Nothing is returned
' when no key is supplied, no row matches, or any step throws.
Imports System.Data.OleDb
Partial Public Class manager_tabella_articoli

    ''' <summary>
    ''' The caller's obj is only a search key; its id_prodotto and barcode are read, and a new
    ''' object carries the result back.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_articoli) As tabella_articoli
        Dim objreturn As tabella_articoli = Nothing
        Dim cn As New OleDbConnection
        Dim cmd As New OleDb.OleDbCommand
        Dim rd As OleDbDataReader = Nothing
        Try
            ' A missing key means the id is zero or negative and the barcode is empty; in that
            ' case no connection is opened. For example, id -1 with barcode "" returns Nothing at
            ' once.
            If obj.id_prodotto <= 0 AndAlso obj.barcode = "" Then
                Return Nothing
            End If
            ' Each LEFT JOIN keeps the article even when a lookup row is absent, so the joined
            ' description and code columns can come back null. aliquote_iva is joined three times
            ' on the same fk_iva, as AL1, AL2 and AL3, to supply cod_iva, iva and ds_iva.
            query = "SELECT id_prodotto,articoli.codice AS cdart,articoli.descrizione AS dsart,articoli.fk_categoria AS fk_cat,categorie.descrizione_categoria AS ds_cat,fk_sottocategoria,sottocategorie.descrizione_sottocategoria AS ds_sottocat," & _
                     "fk_um,unita_misura.descrizione_um AS ds_um,prezzo_acquisto_netto,prezzo_acquisto_ivato,articoli.fk_iva AS fk_iv,AL1.codice_iva AS cod_iva,fk_anagrafica,anagrafica.denominazione AS dn_anag,codice_fornitore,scorta_minima,riordino,barcode,annotazioni,AL2.iva AS iva,AL3.descrizione_iva AS ds_iva,blocca_prezzo," & _
                     "prezzo_netto_vendita,fk_idcatsian,fk_idorsian,dsorsp,psp,ef,bio,fkcultivar,cultivar.descrizione_cultivar AS ds_cultivar,fkregistro,registro_movimenti.descrizione_registro AS dsreg ,codlottoconf,ct,incv,artsian,pz1,pz2,pz3,pz4,pz5,pz6,pz7,pz8,pz9,iv1,iv2,iv3,iv4,iv5,iv6,iv7,iv8,iv9,dscmr,nmcl,peso,gczcash,predacqua,preddop," & _
                     "predbio,categorie_sian.idsian AS idcodcatsian,categorie_sian.descrizione AS ds_catsian,origine_sian.idsian AS idcodorsian,origine_sian.descrizione AS ds_orsian,pcolore,pscalarino,tiplst,pathart,f2,f3,f4,f5 FROM ((((((((((articoli  LEFT JOIN categorie ON articoli.fk_categoria=categorie.id_categoria) LEFT JOIN sottocategorie ON articoli.fk_sottocategoria=sottocategorie.id_sottocategoria) " & _
                     "LEFT JOIN unita_misura ON articoli.fk_um=unita_misura.id_um) LEFT JOIN aliquote_iva AS AL1 ON articoli.fk_iva=AL1.id_iva) LEFT JOIN anagrafica ON articoli.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN aliquote_iva AS AL2 ON articoli.fk_iva=AL2.id_iva) " & _
                     "LEFT JOIN aliquote_iva AS AL3 ON articoli.fk_iva=AL3.id_iva) LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar) LEFT JOIN registro_movimenti ON articoli.fkregistro=registro_movimenti.id_registro) LEFT JOIN categorie_sian ON articoli.fk_idcatsian=categorie_sian.id) LEFT JOIN origine_sian ON articoli.fk_idorsian=origine_sian.id"
            ' The id wins when both keys are set. With id 0 and barcode "ABC", the WHERE filters
            ' on barcode instead. The early return above means one of these two branches always
            ' runs, so the query always ends up filtered.
            If obj.id_prodotto > 0 Then
                query = query & " WHERE id_prodotto=@id_prodotto"
            ElseIf obj.barcode <> "" Then
                query = query & " WHERE barcode=@barcode"
            End If
            'apro la connessione
            cn.ConnectionString = stringa_di_connesione
            ' The connection has to be open here because giacenza is given this same cn while the
            ' reader is still open.
            cn.Open()

            'aggiungo il parametro se passato l'objetto
            If obj.id_prodotto > 0 Then
                ' OleDb binds parameters by position, not by name. That is why exactly one
                ' parameter is added, matching the single placeholder appended above, and why the
                ' else branch pairs with the barcode filter.
                function_dll.aggiungi_parametro(cmd, "@id_prodotto", OleDb.OleDbType.Integer, obj.id_prodotto)
            Else
                function_dll.aggiungi_parametro(cmd, "@barcode", OleDb.OleDbType.VarChar, obj.barcode)
            End If
            cmd.Connection = cn
            cmd.CommandText = query

            'eseguo la query
            rd = cmd.ExecuteReader

            ' Only the first row is read. If a barcode matches several articles, only one is
            ' returned, with no guaranteed order because the query has no ORDER BY.
            If rd.HasRows Then

                'leggo il record
                rd.Read()

                'inserisco nella classe tutti i dati
                Dim obj1 As New tabella_articoli
                With obj1
                    .id_prodotto = rd.Item("id_prodotto")
                    .codice = rd.Item("cdart").ToString
                    .descrizione = rd.Item("dsart").ToString
                    ' The IsNumeric checks turn a null or non-numeric value, which is typical of
                    ' an unmatched LEFT JOIN, into 0. Fields assigned directly, such as fk_um just
                    ' below, depend on the column holding a convertible value. Otherwise the
                    ' conversion throws and the Catch returns Nothing.
                    If IsNumeric(rd.Item("fk_cat")) = True Then
                        .fk_idcategoria = rd.Item("fk_cat")
                    Else
                        .fk_idcategoria = 0
                    End If
                    .descrizione_categoria = rd.Item("ds_cat").ToString
                    If IsNumeric(rd.Item("fk_sottocategoria")) = True Then
                        .fk_idsottocategoria = rd.Item("fk_sottocategoria")
                    Else
                        .fk_idsottocategoria = 0
                    End If
                    .descrizione_sottocategoria = rd.Item("ds_sottocat").ToString
                    .fk_idum = rd.Item("fk_um")
                    .descrizione_um = rd.Item("ds_um").ToString
                    .prezzo_acquistonetto = rd.Item("prezzo_acquisto_netto")
                    .prezzo_acquistoivato = rd.Item("prezzo_acquisto_ivato")
                    If IsNumeric(rd.Item("fk_iv")) = True Then
                        .fk_idiva = rd.Item("fk_iv")
                    Else
                        .fk_idiva = 0
                    End If
                    .cod_iva = rd.Item("cod_iva").ToString
                    .fk_idanagrafica = rd.Item("fk_anagrafica")
                    .denominazione_anagrafica = rd.Item("dn_anag").ToString
                    .codice_fornitore = rd.Item("codice_fornitore").ToString
                    .scorta_minima = rd.Item("scorta_minima")
                    .riordino = rd.Item("riordino")
                    .barcode = rd.Item("barcode").ToString
                    .annotazione = rd.Item("annotazioni").ToString
                    If IsNumeric(rd.Item("iva")) = True Then
                        .iva = rd.Item("iva")
                    Else
                        .iva = 0
                    End If
                    .descrizione_iva = rd.Item("ds_iva").ToString
                    ' fk_magazzino is not loaded from the reader. It holds whatever value the
                    ' newly created obj1 has at this point. The stock figure is computed through a
                    ' separate call, not taken from a column of this query.
                    .giacenza = giacenza(.id_prodotto, .fk_magazzino, cn)
                    .blocca_prezzo = rd.Item("blocca_prezzo")
                    .prezzo_vendita_netto = rd.Item("prezzo_netto_vendita")
                    If IsNumeric(rd.Item("fk_idcatsian")) = True Then
                        .fk_categoria_sian = rd.Item("fk_idcatsian")
                    Else
                        .fk_categoria_sian = 0
                    End If

                    .descrizione_categoria_sian = rd.Item("ds_catsian").ToString
                    If IsNumeric(rd.Item("fk_idorsian")) = True Then
                        .fk_origine_sian = rd.Item("fk_idorsian")
                    Else
                        .fk_origine_sian = 0
                    End If

                    .descrizione_origine_sian = rd.Item("ds_orsian").ToString
                    .descrizione_origine_specifica_sian = rd.Item("dsorsp").ToString
                    ' These oil-production flags (psp, ef, bio) and the later ct, incv and artsian
                    ' are copied without a null check.
                    .prima_spremitura = rd.Item("psp")
                    .estratto_a_freddo = rd.Item("ef")
                    .biologico = rd.Item("bio")
                    .fk_cultivar = rd.Item("fkcultivar")
                    .descrizione_cultivar = rd.Item("ds_cultivar").ToString
                    .fkregistro = rd.Item("fkregistro")
                    .descrizione_registro = rd.Item("dsreg").ToString
                    .codice_lotto = rd.Item("codlottoconf").ToString
                    .conto_terzi = rd.Item("ct")
                    .in_conversione = rd.Item("incv")
                    .sian = rd.Item("artsian")
                    ' The nine price slots follow the same rule: a null or non-numeric price
                    ' becomes 0. Their paired iv1 to iv9 flags below are copied as they are.
                    If IsNumeric(rd.Item("pz1")) = True Then
                        .prezzo1 = rd.Item("pz1")
                    Else
                        .prezzo1 = 0
                    End If
                    If IsNumeric(rd.Item("pz2")) = True Then
                        .prezzo2 = rd.Item("pz2")
                    Else
                        .prezzo2 = 0
                    End If
                    If IsNumeric(rd.Item("pz3")) = True Then
                        .prezzo3 = rd.Item("pz3")
                    Else
                        .prezzo3 = 0
                    End If
                    If IsNumeric(rd.Item("pz4")) = True Then
                        .prezzo4 = rd.Item("pz4")
                    Else
                        .prezzo4 = 0
                    End If
                    If IsNumeric(rd.Item("pz5")) = True Then
                        .prezzo5 = rd.Item("pz5")
                    Else
                        .prezzo5 = 0
                    End If
                    If IsNumeric(rd.Item("pz6")) = True Then
                        .prezzo6 = rd.Item("pz6")
                    Else
                        .prezzo6 = 0
                    End If
                    If IsNumeric(rd.Item("pz7")) = True Then
                        .prezzo7 = rd.Item("pz7")
                    Else
                        .prezzo7 = 0
                    End If
                    If IsNumeric(rd.Item("pz8")) = True Then
                        .prezzo8 = rd.Item("pz8")
                    Else
                        .prezzo8 = 0
                    End If
                    If IsNumeric(rd.Item("pz9")) = True Then
                        .prezzo9 = rd.Item("pz9")
                    Else
                        .prezzo9 = 0
                    End If

                    .ivato_1 = rd.Item("iv1")
                    .ivato_2 = rd.Item("iv2")
                    .ivato_3 = rd.Item("iv3")
                    .ivato_4 = rd.Item("iv4")
                    .ivato_5 = rd.Item("iv5")
                    .ivato_6 = rd.Item("iv6")
                    .ivato_7 = rd.Item("iv7")
                    .ivato_8 = rd.Item("iv8")
                    .ivato_9 = rd.Item("iv9")
                    .descrizione_cmr = rd.Item("dscmr").ToString
                    .nomeclatura = rd.Item("nmcl").ToString
                    If IsNumeric(rd.Item("peso")) = True Then
                        .peso = rd.Item("peso")
                    Else
                        .peso = 0
                    End If
                    ' gczcash is a stored cash-stock column, separate from the giacenza value
                    ' computed earlier.
                    If IsNumeric(rd.Item("gczcash")) = True Then
                        .giacenza_cash = rd.Item("gczcash")
                    Else
                        .giacenza_cash = 0
                    End If
                    .pred_acqua = rd.Item("predacqua")
                    .pred_dop = rd.Item("preddop")
                    .pred_bio = rd.Item("predbio")
                    ' These codes come from categorie_sian and origine_sian via the joins, so an
                    ' article with no SIAN category or origin gets 0 rather than an error.
                    If IsNumeric(rd.Item("idcodcatsian")) = True Then
                        .codice_categoria_sian = rd.Item("idcodcatsian")
                    Else
                        .codice_categoria_sian = 0
                    End If
                    If IsNumeric(rd.Item("idcodorsian")) = True Then
                        .codice_origine_sian = rd.Item("idcodorsian")
                    Else
                        .codice_origine_sian = 0
                    End If
                    .colore = rd.Item("pcolore").ToString
                    .scalarino = rd.Item("pscalarino").ToString
                    .tipo_listino = rd.Item("tiplst").ToString
                    .path_articolo = rd.Item("pathart").ToString
                    .f2 = rd.Item("f2")
                    .f3 = rd.Item("f3")
                    .f4 = rd.Item("f4")
                    .f5 = rd.Item("f5")
                End With
                ' Clearing obj1 only drops the local reference; the filled object still goes back
                ' through objreturn.
                objreturn = obj1
                obj1 = Nothing
            End If
            ' This cleanup runs only on the success path, including the no-rows case where
            ' objreturn stays Nothing. The Catch repeats it for failures.
            rd.Close()
            rd = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            ' Each resource is released only if it was created. rd stays Nothing when the failure
            ' happens before ExecuteReader.
            If rd IsNot Nothing Then rd.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
            If cn IsNot Nothing Then cn.Dispose()
            ' The error text is shown in a modal box and Nothing is returned. A caller therefore
            ' cannot tell a failure from a missing article by the return value alone.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            objreturn = Nothing
        End Try
        Return objreturn
    End Function

End Class
