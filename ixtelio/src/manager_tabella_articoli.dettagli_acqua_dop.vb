Imports System.Data.OleDb

Partial Public Class manager_tabella_articoli

#Region "articolo predisposto in vendita"
    ''' <summary>
    ''' Returns the first article whose predacqua flag is true. Returns Nothing both when no article
    ''' is flagged and when the lookup throws, so the caller cannot tell the two cases apart.
    ''' </summary>
    Public Function dettagli_record_acqua(ByVal obj As tabella_articoli) As tabella_articoli
        ' dr, oleconn and olecmd start as Nothing. The IsNot Nothing checks in the Catch rely on
        ' this when an earlier step fails before they are assigned.
        Dim dr As OleDbDataReader
        Dim oleconn As OleDb.OleDbConnection
        Dim olecmd As OleDb.OleDbCommand
        ' Jet SQL needs every join but the last wrapped in its own parentheses. Nine joins here
        ' take eight opening brackets after FROM, so adding a join means adding one more bracket.
        ' The AS aliases are the names read back by dr.Item below, so renaming one means renaming
        ' both. LEFT JOIN keeps the article when a lookup row is missing.
        query = "SELECT id_prodotto,articoli.codice AS cdart,descrizione," &
        "articoli.fk_categoria AS fk_cat,categorie.descrizione_categoria AS ds_cat,fk_sottocategoria," &
        "sottocategorie.descrizione_sottocategoria AS ds_sottocat,fk_um,unita_misura.descrizione_um AS ds_um," &
        "prezzo_acquisto_netto,prezzo_acquisto_ivato,articoli.fk_iva AS fk_iv,AL1.codice_iva AS cod_iva,fk_anagrafica,anagrafica.denominazione AS dn_anag," &
        "codice_fornitore,scorta_minima,riordino,barcode,annotazioni,AL2.iva AS iva,AL3.descrizione_iva AS ds_iva," &
        "blocca_prezzo,prezzo_netto_vendita," &
        "fk_idcatsian,dscatsian,fk_idorsian,dsorsian,dsorsp,psp,ef,bio,fkcultivar,cultivar.descrizione_cultivar AS ds_cultivar,fkregistro,registro_movimenti.descrizione_registro AS dsreg ,codlottoconf,ct,incv," &
        "artsian,pz1,pz2,pz3,pz4,pz5,pz6,pz7,pz8,pz9,iv1,iv2,iv3,iv4,iv5,iv6,iv7,iv8,iv9," &
        "dscmr,nmcl,peso,gczcash,predacqua,preddop,predbio" &
        " FROM ((((((((articoli " &
        " LEFT JOIN categorie ON articoli.fk_categoria=categorie.id_categoria)" &
        " LEFT JOIN sottocategorie ON articoli.fk_sottocategoria=sottocategorie.id_sottocategoria)" &
        " LEFT JOIN unita_misura ON articoli.fk_um=unita_misura.id_um)" &
        " LEFT JOIN aliquote_iva AS AL1 ON articoli.fk_iva=AL1.id_iva)" &
        " LEFT JOIN anagrafica ON articoli.fk_anagrafica=anagrafica.id_anagrafica)" &
        " LEFT JOIN aliquote_iva AS AL2 ON articoli.fk_iva=AL2.id_iva)" &
        " LEFT JOIN aliquote_iva AS AL3 ON articoli.fk_iva=AL3.id_iva)" &
        " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar)" &
        " LEFT JOIN registro_movimenti ON articoli.fkregistro=registro_movimenti.id_registro" &
        " WHERE predacqua=true"

        ' query is a class member rather than a local and is assigned just above, so the command
        ' runs the text built in this call. The connection string comes from the class member
        ' stringa_di_connesione.
        Try
            oleconn = New OleDbConnection
            oleconn.ConnectionString = stringa_di_connesione
            ' Open throws if the connection string is invalid or the database can't be reached.
            ' Control then goes to the Catch with olecmd and dr still Nothing.
            oleconn.Open()
            olecmd = New System.Data.OleDb.OleDbCommand
            olecmd.Connection = oleconn
            olecmd.CommandText = query
            ' The reader keeps the connection busy until dr.Close below. No parameters are added
            ' because the query has no placeholders.
            dr = olecmd.ExecuteReader
            ' Only one row is read. With several flagged articles and no ORDER BY, which one comes
            ' back is up to the database.
            If dr.HasRows Then
                ' HasRows has already confirmed that a row exists, so this first Read positions on
                ' it and its Boolean result can be ignored. Reaching a second row would need
                ' another Read.
                dr.Read()
                ' objr is handed to the return variable only after the whole With block succeeds.
                ' A conversion failure midway therefore leaves the result Nothing rather than half
                ' filled.
                Dim objr As New tabella_articoli
                With objr
                    ' Fields read with ToString turn a DBNull into an empty string. Fields read
                    ' bare, like this one, pass the raw value, so the property type decides what a
                    ' null does.
                    .id_prodotto = dr.Item("id_prodotto")
                    .codice = dr.Item("cdart").ToString
                    .descrizione = dr.Item("descrizione").ToString
                    ' Unlike dettagli_record_per_codice, this mapping has no IsNumeric fallback to
                    ' 0 for fk_cat or the other foreign keys. An article without a category
                    ' reaches the property as DBNull.
                    .fk_idcategoria = dr.Item("fk_cat")
                    ' ds_cat comes through the LEFT JOIN. It is DBNull, and empty after ToString,
                    ' both when fk_cat is empty and when fk_cat points to a category row that does
                    ' not exist.
                    .descrizione_categoria = dr.Item("ds_cat").ToString
                    .fk_idsottocategoria = dr.Item("fk_sottocategoria")
                    .descrizione_sottocategoria = dr.Item("ds_sottocat").ToString
                    .fk_idum = dr.Item("fk_um")
                    .descrizione_um = dr.Item("ds_um").ToString
                    ' The purchase prices are read bare. Unlike pz1 to pz9 below, they get no 0.0
                    ' fallback.
                    .prezzo_acquistonetto = dr.Item("prezzo_acquisto_netto")
                    .prezzo_acquistoivato = dr.Item("prezzo_acquisto_ivato")
                    .fk_idiva = dr.Item("fk_iv")
                    .cod_iva = dr.Item("cod_iva").ToString
                    ' fk_anagrafica follows the same pattern as the other keys: a bare key, with
                    ' its description dn_anag taken from the joined anagrafica row.
                    .fk_idanagrafica = dr.Item("fk_anagrafica")
                    .denominazione_anagrafica = dr.Item("dn_anag").ToString
                    .codice_fornitore = dr.Item("codice_fornitore").ToString
                    ' scorta_minima and riordino are also read bare, so a null stock threshold
                    ' reaches the property as DBNull.
                    .scorta_minima = dr.Item("scorta_minima")
                    .riordino = dr.Item("riordino")
                    .barcode = dr.Item("barcode").ToString
                    .annotazione = dr.Item("annotazioni").ToString
                    ' iva is read from AL2 while cod_iva came from AL1. Both joins use
                    ' articoli.fk_iva, so a missing tax rate leaves both of them empty together.
                    .iva = dr.Item("iva")
                    .descrizione_iva = dr.Item("ds_iva").ToString
                    ' Reads .id_prodotto and .fk_magazzino, so it must follow the .id_prodotto
                    ' assignment above. It also uses the still-open connection, so it must stay
                    ' before the Close below.
                    .giacenza = giacenza(.id_prodotto, .fk_magazzino, oleconn)
                    .blocca_prezzo = dr.Item("blocca_prezzo")
                    .prezzo_vendita_netto = dr.Item("prezzo_netto_vendita")
                    ' dscatsian and dsorsian are selected by name with no categorie_sian or
                    ' origine_sian join. dettagli_record_per_codice instead takes those
                    ' descriptions from the joined categorie_sian and origine_sian tables.
                    .fk_categoria_sian = dr.Item("fk_idcatsian")
                    .descrizione_categoria_sian = dr.Item("dscatsian").ToString
                    .fk_origine_sian = dr.Item("fk_idorsian")
                    .descrizione_origine_sian = dr.Item("dsorsian").ToString
                    .descrizione_origine_specifica_sian = dr.Item("dsorsp").ToString
                    ' psp, ef and bio are flag columns passed through as raw values, with no
                    ' conversion.
                    .prima_spremitura = dr.Item("psp")
                    .estratto_a_freddo = dr.Item("ef")
                    .biologico = dr.Item("bio")
                    ' fkcultivar is the key used by the cultivar join. ds_cultivar below is empty
                    ' when that key matches no row.
                    .fk_cultivar = dr.Item("fkcultivar")
                    .descrizione_cultivar = dr.Item("ds_cultivar").ToString
                    ' fkregistro drives the last join, the only join in the query not closed by
                    ' its own bracket.
                    .fkregistro = dr.Item("fkregistro")
                    .descrizione_registro = dr.Item("dsreg").ToString
                    .codice_lotto = dr.Item("codlottoconf").ToString
                    .conto_terzi = dr.Item("ct")
                    .in_conversione = dr.Item("incv")
                    .sian = dr.Item("artsian")
                    ' IsNumeric is False for DBNull and for non-numeric text, so either gives 0.0
                    ' instead of an exception. For example, a null pz1 gives prezzo1 = 0.0.
                    If IsNumeric(dr.Item("pz1")) Then
                        ' IsNumeric also accepts numeric text, so the value is converted to the
                        ' type of prezzo1 on assignment. For a stored 12.5, prezzo1 becomes 12.5.
                        .prezzo1 = dr.Item("pz1")
                    Else
                        .prezzo1 = 0.0
                    End If
                    ' pz2 to pz9 repeat the same guard, one column at a time, so a new price
                    ' column needs its own block.
                    If IsNumeric(dr.Item("pz2")) Then
                        .prezzo2 = dr.Item("pz2")
                    Else
                        .prezzo2 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz3")) Then
                        .prezzo3 = dr.Item("pz3")
                    Else
                        .prezzo3 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz4")) Then
                        .prezzo4 = dr.Item("pz4")
                    Else
                        .prezzo4 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz5")) Then
                        .prezzo5 = dr.Item("pz5")
                    Else
                        .prezzo5 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz6")) Then
                        .prezzo6 = dr.Item("pz6")
                    Else
                        .prezzo6 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz7")) Then
                        .prezzo7 = dr.Item("pz7")
                    Else
                        .prezzo7 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz8")) Then
                        .prezzo8 = dr.Item("pz8")
                    Else
                        .prezzo8 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz9")) Then
                        .prezzo9 = dr.Item("pz9")
                    Else
                        .prezzo9 = 0.0
                    End If
                    ' The iv columns have no IsNumeric guard, unlike the pz columns above.
                    .ivato_1 = dr.Item("iv1")
                    .ivato_2 = dr.Item("iv2")
                    .ivato_3 = dr.Item("iv3")
                    .ivato_4 = dr.Item("iv4")
                    .ivato_5 = dr.Item("iv5")
                    .ivato_6 = dr.Item("iv6")
                    .ivato_7 = dr.Item("iv7")
                    .ivato_8 = dr.Item("iv8")
                    .ivato_9 = dr.Item("iv9")
                    ' dscmr and nmcl are text fields, read with ToString like the other
                    ' descriptions.
                    .descrizione_cmr = dr.Item("dscmr").ToString
                    .nomeclatura = dr.Item("nmcl").ToString
                    ' Same guard as the prices: a null or non-numeric peso becomes 0.0.
                    If IsNumeric(dr.Item("peso")) Then
                        .peso = dr.Item("peso")
                    Else
                        .peso = 0.0
                    End If
                    ' gczcash is a stored stock value kept apart from .giacenza, which the
                    ' giacenza call computed earlier through the open connection.
                    If IsNumeric(dr.Item("gczcash")) Then
                        .giacenza_cash = dr.Item("gczcash")
                    Else
                        .giacenza_cash = 0.0
                    End If
                    ' pred_acqua is always True here because the WHERE clause selects only
                    ' predacqua=true rows. preddop and predbio are read as stored, so one article
                    ' may carry more than one flag.
                    .pred_acqua = dr.Item("predacqua")
                    .pred_dop = dr.Item("preddop")
                    .pred_bio = dr.Item("predbio")
                End With
                ' Assigning to the function name sets the return value. When HasRows is False this
                ' never runs, and the result stays Nothing.
                dettagli_record_acqua = objr
                ' Setting objr to Nothing only drops the local reference. The record stays
                ' reachable through the function's return variable.
                objr = Nothing
            End If
            ' This cleanup runs when nothing above has thrown; on an error the Catch releases them.
            dr.Close()
            dr = Nothing
            olecmd.Dispose()
            olecmd = Nothing
            ' Close and then Dispose are both called on the connection. Dispose alone would also
            ' close it.
            oleconn.Close()
            oleconn.Dispose()
            oleconn = Nothing
        Catch ex As Exception
            ' Each release is guarded because the exception may arrive before dr, olecmd or even
            ' oleconn was assigned, and in that case the variable is still Nothing.
            If dr IsNot Nothing Then dr.Close()
            If olecmd IsNot Nothing Then olecmd.Dispose()
            If oleconn IsNot Nothing Then oleconn.Dispose()
            ' The error is shown to the user from here, and the caller only sees Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            ' If the failure came after the return variable was set, for instance in dr.Close,
            ' this clears the record so the caller sees Nothing.
            dettagli_record_acqua = Nothing
        End Try
        ' This hands back the implicit function-name variable, which is Nothing unless the mapping
        ' block completed and the cleanup did not throw.
        Return dettagli_record_acqua
    End Function
#End Region

#Region "articolo predisposto in vendita"
    ''' <summary>
    ''' Same lookup and mapping as dettagli_record_acqua but filtered on preddop. Any column added
    ''' to one query or mapping has to be added to the other as well.
    ''' </summary>
    Public Function dettagli_record_dop(ByVal obj As tabella_articoli) As tabella_articoli
        ' These are the same declarations as in dettagli_record_acqua. They start as Nothing,
        ' which the guarded releases in the Catch depend on.
        Dim dr As OleDbDataReader
        Dim oleconn As OleDb.OleDbConnection
        Dim olecmd As OleDb.OleDbCommand
        ' Identical to the query in dettagli_record_acqua except for the WHERE clause.
        query = "SELECT id_prodotto,articoli.codice AS cdart,descrizione," &
        "articoli.fk_categoria AS fk_cat,categorie.descrizione_categoria AS ds_cat,fk_sottocategoria," &
        "sottocategorie.descrizione_sottocategoria AS ds_sottocat,fk_um,unita_misura.descrizione_um AS ds_um," &
        "prezzo_acquisto_netto,prezzo_acquisto_ivato,articoli.fk_iva AS fk_iv,AL1.codice_iva AS cod_iva,fk_anagrafica,anagrafica.denominazione AS dn_anag," &
        "codice_fornitore,scorta_minima,riordino,barcode,annotazioni,AL2.iva AS iva,AL3.descrizione_iva AS ds_iva," &
        "blocca_prezzo,prezzo_netto_vendita," &
        "fk_idcatsian,dscatsian,fk_idorsian,dsorsian,dsorsp,psp,ef,bio,fkcultivar,cultivar.descrizione_cultivar AS ds_cultivar,fkregistro,registro_movimenti.descrizione_registro AS dsreg ,codlottoconf,ct,incv," &
        "artsian,pz1,pz2,pz3,pz4,pz5,pz6,pz7,pz8,pz9,iv1,iv2,iv3,iv4,iv5,iv6,iv7,iv8,iv9," &
        "dscmr,nmcl,peso,gczcash,predacqua,preddop,predbio" &
        " FROM ((((((((articoli " &
        " LEFT JOIN categorie ON articoli.fk_categoria=categorie.id_categoria)" &
        " LEFT JOIN sottocategorie ON articoli.fk_sottocategoria=sottocategorie.id_sottocategoria)" &
        " LEFT JOIN unita_misura ON articoli.fk_um=unita_misura.id_um)" &
        " LEFT JOIN aliquote_iva AS AL1 ON articoli.fk_iva=AL1.id_iva)" &
        " LEFT JOIN anagrafica ON articoli.fk_anagrafica=anagrafica.id_anagrafica)" &
        " LEFT JOIN aliquote_iva AS AL2 ON articoli.fk_iva=AL2.id_iva)" &
        " LEFT JOIN aliquote_iva AS AL3 ON articoli.fk_iva=AL3.id_iva)" &
        " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar)" &
        " LEFT JOIN registro_movimenti ON articoli.fkregistro=registro_movimenti.id_registro" &
        " WHERE preddop=true"

        ' A fresh connection is opened on each call, as in the acqua lookup. The two methods share
        ' no open state, only query and stringa_di_connesione.
        Try
            oleconn = New OleDbConnection
            oleconn.ConnectionString = stringa_di_connesione
            oleconn.Open()
            olecmd = New System.Data.OleDb.OleDbCommand
            olecmd.Connection = oleconn
            olecmd.CommandText = query
            ' This runs the preddop query. An article with both predacqua and preddop set can be
            ' returned by both methods.
            dr = olecmd.ExecuteReader
            ' As in dettagli_record_acqua, only the first matching row is used.
            If dr.HasRows Then
                dr.Read()
                Dim objr As New tabella_articoli
                With objr
                    ' id_prodotto is read bare and feeds the giacenza call further down, so it
                    ' must be assigned before that call.
                    .id_prodotto = dr.Item("id_prodotto")
                    .codice = dr.Item("cdart").ToString
                    .descrizione = dr.Item("descrizione").ToString
                    ' As in the acqua lookup, fk_cat has no fallback to 0 here.
                    .fk_idcategoria = dr.Item("fk_cat")
                    .descrizione_categoria = dr.Item("ds_cat").ToString
                    .fk_idsottocategoria = dr.Item("fk_sottocategoria")
                    .descrizione_sottocategoria = dr.Item("ds_sottocat").ToString
                    .fk_idum = dr.Item("fk_um")
                    .descrizione_um = dr.Item("ds_um").ToString
                    .prezzo_acquistonetto = dr.Item("prezzo_acquisto_netto")
                    .prezzo_acquistoivato = dr.Item("prezzo_acquisto_ivato")
                    ' fk_iv is articoli.fk_iva under a new name, and that same key links AL1, AL2
                    ' and AL3.
                    .fk_idiva = dr.Item("fk_iv")
                    .cod_iva = dr.Item("cod_iva").ToString
                    .fk_idanagrafica = dr.Item("fk_anagrafica")
                    .denominazione_anagrafica = dr.Item("dn_anag").ToString
                    .codice_fornitore = dr.Item("codice_fornitore").ToString
                    .scorta_minima = dr.Item("scorta_minima")
                    .riordino = dr.Item("riordino")
                    .barcode = dr.Item("barcode").ToString
                    .annotazione = dr.Item("annotazioni").ToString
                    .iva = dr.Item("iva")
                    .descrizione_iva = dr.Item("ds_iva").ToString
                    ' Must follow the .id_prodotto assignment and come before the connection is
                    ' closed below.
                    .giacenza = giacenza(.id_prodotto, .fk_magazzino, oleconn)
                    .blocca_prezzo = dr.Item("blocca_prezzo")
                    .prezzo_vendita_netto = dr.Item("prezzo_netto_vendita")
                    ' The SIAN descriptions come from dscatsian and dsorsian as selected, not from
                    ' the categorie_sian or origine_sian tables.
                    .fk_categoria_sian = dr.Item("fk_idcatsian")
                    .descrizione_categoria_sian = dr.Item("dscatsian").ToString
                    .fk_origine_sian = dr.Item("fk_idorsian")
                    .descrizione_origine_sian = dr.Item("dsorsian").ToString
                    .descrizione_origine_specifica_sian = dr.Item("dsorsp").ToString
                    .prima_spremitura = dr.Item("psp")
                    .estratto_a_freddo = dr.Item("ef")
                    .biologico = dr.Item("bio")
                    .fk_cultivar = dr.Item("fkcultivar")
                    .descrizione_cultivar = dr.Item("ds_cultivar").ToString
                    .fkregistro = dr.Item("fkregistro")
                    .descrizione_registro = dr.Item("dsreg").ToString
                    .codice_lotto = dr.Item("codlottoconf").ToString
                    ' ct and incv are flag columns passed through without conversion.
                    .conto_terzi = dr.Item("ct")
                    .in_conversione = dr.Item("incv")
                    .sian = dr.Item("artsian")
                    ' A null or non-numeric price becomes 0.0.
                    If IsNumeric(dr.Item("pz1")) Then
                        .prezzo1 = dr.Item("pz1")
                    Else
                        .prezzo1 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz2")) Then
                        .prezzo2 = dr.Item("pz2")
                    Else
                        .prezzo2 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz3")) Then
                        .prezzo3 = dr.Item("pz3")
                    Else
                        .prezzo3 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz4")) Then
                        .prezzo4 = dr.Item("pz4")
                    Else
                        .prezzo4 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz5")) Then
                        .prezzo5 = dr.Item("pz5")
                    Else
                        .prezzo5 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz6")) Then
                        .prezzo6 = dr.Item("pz6")
                    Else
                        .prezzo6 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz7")) Then
                        .prezzo7 = dr.Item("pz7")
                    Else
                        .prezzo7 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz8")) Then
                        .prezzo8 = dr.Item("pz8")
                    Else
                        .prezzo8 = 0.0
                    End If
                    If IsNumeric(dr.Item("pz9")) Then
                        .prezzo9 = dr.Item("pz9")
                    Else
                        .prezzo9 = 0.0
                    End If
                    ' iv1 to iv9 pair with pz1 to pz9 but have no IsNumeric fallback, so a null
                    ' here reaches the property as DBNull.
                    .ivato_1 = dr.Item("iv1")
                    .ivato_2 = dr.Item("iv2")
                    .ivato_3 = dr.Item("iv3")
                    .ivato_4 = dr.Item("iv4")
                    .ivato_5 = dr.Item("iv5")
                    .ivato_6 = dr.Item("iv6")
                    .ivato_7 = dr.Item("iv7")
                    .ivato_8 = dr.Item("iv8")
                    .ivato_9 = dr.Item("iv9")
                    .descrizione_cmr = dr.Item("dscmr").ToString
                    .nomeclatura = dr.Item("nmcl").ToString
                    ' peso and gczcash use the same 0.0 fallback as the prices. For example, a
                    ' null peso gives peso = 0.0.
                    If IsNumeric(dr.Item("peso")) Then
                        .peso = dr.Item("peso")
                    Else
                        .peso = 0.0
                    End If
                    If IsNumeric(dr.Item("gczcash")) Then
                        .giacenza_cash = dr.Item("gczcash")
                    Else
                        .giacenza_cash = 0.0
                    End If
                    ' pred_dop is always True in this result because of the WHERE clause.
                    ' pred_acqua and pred_bio keep their stored values.
                    .pred_acqua = dr.Item("predacqua")
                    .pred_dop = dr.Item("preddop")
                    .pred_bio = dr.Item("predbio")
                End With
                ' Left unassigned, and so Nothing, when no article has preddop set.
                dettagli_record_dop = objr
                ' This only clears the local reference; the record is still returned.
                objr = Nothing
            End If
            ' On the success path the reader, the command and the connection are released in that
            ' order.
            dr.Close()
            dr = Nothing
            olecmd.Dispose()
            olecmd = Nothing
            oleconn.Close()
            oleconn.Dispose()
            oleconn = Nothing
        Catch ex As Exception
            ' This is the same guarded release as in dettagli_record_acqua, for objects that may
            ' never have been created.
            If dr IsNot Nothing Then dr.Close()
            If olecmd IsNot Nothing Then olecmd.Dispose()
            If oleconn IsNot Nothing Then oleconn.Dispose()
            ' As above, an error and an empty result both reach the caller as Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            ' This also clears a result that was assigned before a failure in the release steps.
            dettagli_record_dop = Nothing
        End Try
        ' Returns the function-name variable, which is Nothing unless a row was mapped without
        ' error.
        Return dettagli_record_dop
    End Function
#End Region

End Class
