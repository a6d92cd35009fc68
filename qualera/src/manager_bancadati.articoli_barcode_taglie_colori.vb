' Reads and writes article, size/colour barcode and packaging records through the shared OleDb
' connection `objcn`, attaching the open transaction `objTr` to each command whenever one is set.
' Every method first checks that `objcn` is open, otherwise calls `msg_Errore_connesione_database`
' and returns its default result (`Nothing` or `False`). It then builds one command, runs it, and
' maps the result rows onto model objects. Any exception is shown in a `MsgBox` tagged with the
' method name and turned into that same default result, so callers only see a null, empty or false
' return. The barcode methods all work on `taglie_colori` rows keyed by `fkart`; the insert method
' replaces every row of an article at once.
Imports ixtelio
Imports ixtelio.type_tool

Partial Public Class manager_bancadati
    Inherits Database

    ''' <summary>
    ''' Returns one active article with its lookup descriptions, selected by `id_prodotto`, by
    ''' barcode or by both. It returns `Nothing` when no row matches, when the connection is closed
    ''' or when any read fails.
    ''' </summary>
    Function dettagli_record_tabella_articoli(obj As model_articoli) As model_articoli
        dettagli_record_tabella_articoli = Nothing
        Dim model As model_articoli
        ' Declared outside the `Try` so the `Catch` block can still close a reader that was left
        ' open.
        Dim objreader As OleDb.OleDbDataReader = Nothing

        Try

            'verifico che la connessione sia aperta
            If objcn.State = ConnectionState.Open Then

                Dim strSQL As String
                ' The column aliases given here (`cdart`, `dsart`, `fk_cat`, `ds_iva` and the
                ' rest) are the names the reader reads below, so renaming one means changing both
                ' places. The eight opening brackets nest the nine LEFT JOINs in the form
                ' Access/Jet SQL requires; each join except the last closes one bracket. Only rows
                ' with `disattivaart` false are returned.
                strSQL = "SELECT id_prodotto," & _
                                                "articoli.codice AS cdart," & _
                                                "articoli.descrizione AS dsart," & _
                                                "articoli.fk_categoria AS fk_cat," & _
                                                "categorie.descrizione_categoria AS ds_cat," & _
                                                "fk_sottocategoria," & _
                                                "sottocategorie.descrizione_sottocategoria AS ds_sottocat," & _
                                                "fk_um," & _
                                                "unita_misura.descrizione_um AS ds_um," & _
                                                "prezzo_acquisto_netto," & _
                                                "prezzo_acquisto_ivato," & _
                                                "articoli.fk_iva AS fk_iv," & _
                                                "aliquote_iva.codice_iva AS cod_iva," & _
                                                "fk_anagrafica," & _
                                                "anagrafica.denominazione AS dn_anag," & _
                                                "codice_fornitore," & _
                                                "scorta_minima," & _
                                                "riordino," & _
                                                "barcode," & _
                                                "annotazioni," & _
                                                "aliquote_iva.iva AS iva," & _
                                                "aliquote_iva.descrizione_iva AS ds_iva," & _
                                                "blocca_prezzo," & _
                                                "prezzo_netto_vendita," & _
                                                "fk_idcatsian," & _
                                                "fk_idorsian," & _
                                                "dsorsp," & _
                                                "psp," & _
                                                "ef," & _
                                                "bio," & _
                                                "fkcultivar," & _
                                                "cultivar.descrizione_cultivar AS ds_cultivar," & _
                                                "fkregistro," & _
                                                "registro_movimenti.descrizione_registro AS dsreg ," & _
                                                "codlottoconf," & _
                                                "ct," & _
                                                "incv," & _
                                                 "artsian," & _
                                                "pz1," & _
                                                "pz2," & _
                                                "pz3," & _
                                                "pz4," & _
                                                "pz5," & _
                                                "pz6," & _
                                                "pz7," & _
                                                "pz8," & _
                                                "pz9," & _
                                                "iv1," & _
                                                "iv2," & _
                                                "iv3," & _
                                                "iv4," & _
                                                "iv5," & _
                                                "iv6," & _
                                                "iv7," & _
                                                "iv8," & _
                                                "iv9," & _
                                                "dscmr," & _
                                                "nmcl," & _
                                                "peso," & _
                                                "gczcash," & _
                                                "predacqua," & _
                                                "preddop," & _
                                                "predbio," & _
                                                "categorie_sian.idsian AS idcodcatsian," & _
                                                "categorie_sian.descrizione AS ds_catsian," & _
                                                "origine_sian.idsian AS idcodorsian," & _
                                                "origine_sian.descrizione AS ds_orsian," & _
                                                "pcolore," & _
                                                "pscalarino," & _
                                                "tiplst," & _
                                                "pathart," & _
                                                "f2," & _
                                                "f3," & _
                                                "f4," & _
                                                "f5 " & _
                                              "FROM ((((((((articoli " & _
                                              " LEFT JOIN categorie ON articoli.fk_categoria=categorie.id_categoria)" & _
                                              " LEFT JOIN sottocategorie ON articoli.fk_sottocategoria=sottocategorie.id_sottocategoria)" & _
                                              " LEFT JOIN unita_misura ON articoli.fk_um=unita_misura.id_um)" & _
                                              " LEFT JOIN aliquote_iva ON articoli.fk_iva=aliquote_iva.id_iva)" & _
                                          " LEFT JOIN anagrafica ON articoli.fk_anagrafica=anagrafica.id_anagrafica)" & _
                                         " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar)" & _
                                    " LEFT JOIN registro_movimenti ON articoli.fkregistro=registro_movimenti.id_registro)" & _
                                    " LEFT JOIN categorie_sian ON articoli.fk_idcatsian=categorie_sian.id)" & _
                                " LEFT JOIN origine_sian ON articoli.fk_idorsian=origine_sian.id WHERE disattivaart=false"

                'definisco un nuovo comando
                Dim cmd As New OleDb.OleDbCommand


                ' Each filter is added only when its value is set. With both set, both must match.
                ' With neither set, the query is limited only by `disattivaart`, and the first row
                ' the reader returns is used.
                If obj.id_prodotto > 0 Then
                    strSQL = strSQL & " AND id_prodotto=@id_prodotto"

                    'aggiungo parametri al command e passo i parametri
                    aggiungi_parametro(cmd, "@id_prodotto", OleDb.OleDbType.Integer, obj.id_prodotto)

                End If

                ' OleDb binds parameters by position, so the `@id_prodotto` parameter must be
                ' added before `@barcode`, in the same order as their placeholders in the SQL
                ' text.
                If obj.barcode <> "" Then
                    strSQL = strSQL & " AND barcode=@barcode"

                    'aggiungo parametri al command e passo i parametri
                    aggiungi_parametro(cmd, "@barcode", OleDb.OleDbType.VarChar, obj.barcode & "")

                End If

                'imposto la stringa sql
                cmd.CommandText = strSQL

                'passo la connessione
                cmd.Connection = objcn

                ' Joining the caller's open transaction lets this read see rows written earlier in
                ' that same transaction.
                If Not IsNothing(objTr) Then
                    'se la transazione è aperta l'aggiungo al comando
                    cmd.Transaction = objTr

                End If

                'leggo il risultato della query
                objreader = cmd.ExecuteReader

                cmd = Nothing

                'verifico se la query ha prodotto un risultato
                If objreader.HasRows Then

                    'mi posiziono sul primo record
                    objreader.Read()

                    ' Only the first row is mapped, so if several rows match, the rest are
                    ' ignored.
                    model = New model_articoli

                    'accedo alle proprietà dell'oggetto
                    With model

                        ' Columns read directly, without an `IsNumeric` guard, are expected to
                        ' hold a value. The guarded ones fall back to 0 because `IsNumeric`
                        ' returns `False` for `DBNull`, which is what a LEFT JOIN gives when there
                        ' is no match.
                        .id_prodotto = objreader("id_prodotto") 'con objreader("nome_campo") vado a leggere l'informazione del campo
                        ' Text columns go through `ToString`, which turns a `DBNull` into an empty
                        ' string.
                        .codice = objreader("cdart").ToString
                        .descrizione = objreader("dsart").ToString
                        If IsNumeric(objreader("fk_cat")) Then
                            .fk_idcategoria = objreader("fk_cat")
                        Else
                            .fk_idcategoria = 0
                        End If
                        .descrizione_categoria = objreader("ds_cat").ToString


                        If IsNumeric(objreader("fk_sottocategoria")) Then
                            .fk_idsottocategoria = objreader("fk_sottocategoria")
                        Else
                            .fk_idsottocategoria = 0
                        End If
                        .descrizione_sottocategoria = objreader("ds_sottocat").ToString

                        .fk_idum = objreader("fk_um")
                        .descrizione_um = objreader("ds_um").ToString
                        .prezzo_acquistonetto = objreader("prezzo_acquisto_netto")
                        .prezzo_acquistoivato = objreader("prezzo_acquisto_ivato")


                        If IsNumeric(objreader("fk_iv")) Then
                            .fk_idiva = objreader("fk_iv")
                        Else
                            .fk_idiva = 0
                        End If

                        ' `cod_iva` holds the VAT code and its description joined together, e.g.
                        ' code "22" with description "ordinaria" gives "22 - ordinaria". With no
                        ' description it stays just the code.
                        .cod_iva = objreader("cod_iva").ToString

                        If objreader("ds_iva").ToString <> "" Then
                            .cod_iva = .cod_iva & " - " & objreader("ds_iva").ToString
                        End If


                        .fk_idanagrafica = objreader("fk_anagrafica")
                        .denominazione_anagrafica = objreader("dn_anag").ToString
                        .codice_fornitore = objreader("codice_fornitore").ToString
                        .scorta_minima = objreader("scorta_minima")
                        .riordino = objreader("riordino")
                        .barcode = objreader("barcode").ToString
                        .annotazione = objreader("annotazioni").ToString

                        If IsNumeric(objreader("iva")) Then
                            .iva = objreader("iva")
                        Else
                            .iva = 0
                        End If
                        ' `descrizione_iva` keeps the plain description, separate from the
                        ' combined text in `cod_iva`.
                        .descrizione_iva = objreader("ds_iva").ToString
                        .blocca_prezzo = objreader("blocca_prezzo")
                        .prezzo_vendita_netto = objreader("prezzo_netto_vendita")


                        ' Both the SIAN foreign keys and their joined `idsian` codes (mapped
                        ' further down) default to 0 when missing.
                        If IsNumeric(objreader("fk_idcatsian")) Then
                            .fk_categoria_sian = objreader("fk_idcatsian")
                        Else
                            .fk_categoria_sian = 0
                        End If
                        .descrizione_categoria_sian = objreader("ds_catsian").ToString


                        If IsNumeric(objreader("fk_idorsian")) Then
                            .fk_origine_sian = objreader("fk_idorsian")
                        Else
                            .fk_origine_sian = 0
                        End If
                        .descrizione_origine_sian = objreader("ds_orsian").ToString
                        .descrizione_origine_specifica_sian = objreader("dsorsp").ToString
                        .prima_spremitura = objreader("psp")
                        .estratto_a_freddo = objreader("ef")
                        .biologico = objreader("bio")
                        .fk_cultivar = objreader("fkcultivar")
                        .descrizione_cultivar = objreader("ds_cultivar").ToString
                        .fkregistro = objreader("fkregistro")
                        .descrizione_registro = objreader("dsreg").ToString
                        .codice_lotto = objreader("codlottoconf").ToString
                        .conto_terzi = objreader("ct")
                        .in_conversione = objreader("incv")
                        .sian = objreader("artsian")

                        ' The nine price levels `pz1`–`pz9` each default to 0 when null or not
                        ' numeric. Their `iv1`–`iv9` counterparts below are read without this
                        ' guard.
                        If IsNumeric(objreader("pz1")) Then
                            .prezzo1 = objreader("pz1")
                        Else
                            .prezzo1 = 0
                        End If

                        If IsNumeric(objreader("pz2")) Then
                            .prezzo2 = objreader("pz2")
                        Else
                            .prezzo2 = 0
                        End If

                        If IsNumeric(objreader("pz3")) Then
                            .prezzo3 = objreader("pz3")
                        Else
                            .prezzo3 = 0
                        End If

                        If IsNumeric(objreader("pz4")) Then
                            .prezzo4 = objreader("pz4")
                        Else
                            .prezzo4 = 0
                        End If

                        If IsNumeric(objreader("pz5")) Then
                            .prezzo5 = objreader("pz5")
                        Else
                            .prezzo5 = 0
                        End If

                        If IsNumeric(objreader("pz6")) Then
                            .prezzo6 = objreader("pz6")
                        Else
                            .prezzo6 = 0
                        End If

                        If IsNumeric(objreader("pz7")) Then
                            .prezzo7 = objreader("pz7")
                        Else
                            .prezzo7 = 0
                        End If

                        If IsNumeric(objreader("pz8")) Then
                            .prezzo8 = objreader("pz8")
                        Else
                            .prezzo8 = 0
                        End If

                        If IsNumeric(objreader("pz9")) Then
                            .prezzo9 = objreader("pz9")
                        Else
                            .prezzo9 = 0
                        End If

                        .ivato_1 = objreader("iv1")
                        .ivato_2 = objreader("iv2")
                        .ivato_3 = objreader("iv3")
                        .ivato_4 = objreader("iv4")
                        .ivato_5 = objreader("iv5")
                        .ivato_6 = objreader("iv6")
                        .ivato_7 = objreader("iv7")
                        .ivato_8 = objreader("iv8")
                        .ivato_9 = objreader("iv9")
                        .descrizione_cmr = objreader("dscmr").ToString
                        .nomeclatura = objreader("nmcl").ToString
                        ' Weight and cash stock also default to 0 when the column holds no number.
                        If IsNumeric(objreader("peso")) Then
                            .peso = objreader("peso")
                        Else
                            .peso = 0
                        End If
                        If IsNumeric(objreader("gczcash")) Then
                            .giacenza_cash = objreader("gczcash")
                        Else
                            .giacenza_cash = 0
                        End If


                        .pred_acqua = objreader("predacqua")
                        .pred_dop = objreader("preddop")
                        .pred_bio = objreader("predbio")

                        ' These are the `idsian` codes from the joined SIAN tables, not the
                        ' article's own foreign keys read earlier.
                        If IsNumeric(objreader("idcodcatsian")) Then
                            .codice_categoria_sian = objreader("idcodcatsian")
                        Else
                            .codice_categoria_sian = 0
                        End If

                        If IsNumeric(objreader("idcodorsian")) Then
                            .codice_origine_sian = objreader("idcodorsian")
                        Else
                            .codice_origine_sian = 0
                        End If

                        .colore = objreader("pcolore").ToString
                        .scalarino = objreader("pscalarino").ToString
                        .tipo_listino = objreader("tiplst").ToString
                        .path_articolo = objreader("pathart").ToString

                        .f2 = objreader("f2")
                        .f3 = objreader("f3")
                        .f4 = objreader("f4")
                        .f5 = objreader("f5")


                        ' Builds the display name from the description plus the cultivar when one
                        ' is joined, e.g. "Olio" with cultivar "Leccino" gives "Olio - Leccino".
                        ' Without a cultivar it is just the description.
                        .articolo_con_cultivar = .descrizione
                        If Not .descrizione_cultivar = "" Then
                            .articolo_con_cultivar = .articolo_con_cultivar & " - " & .descrizione_cultivar
                        End If
                    End With

                    ' The return value is set only inside the `HasRows` branch, so an empty result
                    ' leaves it `Nothing`.
                    dettagli_record_tabella_articoli = model
                    model = Nothing

                End If

                'chiudo il reader
                objreader.Close()
                objreader = Nothing

            Else
                msg_Errore_connesione_database()
            End If



        Catch ex As Exception
            ' Closes the reader only when one was opened and is still open, so the connection is
            ' not left with an active reader.
            If objreader IsNot Nothing AndAlso Not objreader.IsClosed Then objreader.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_articoli", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_articoli = Nothing
        End Try

        Return dettagli_record_tabella_articoli
    End Function


    ''' <summary>
    ''' Replaces every size/colour/barcode row of article `fkarticolo` with the given list: first it
    ''' deletes them all, then it inserts each item. It returns `True` only when every insert writes
    ''' a row.
    ''' </summary>
    Function inserimento_record_tabella_barcode_taglie_colori(obj As List(Of model_barcode_taglie_colori), fkarticolo As Integer) As Boolean
        inserimento_record_tabella_barcode_taglie_colori = False

        Try

            'verifico che la connessione sia aperta
            If objcn.State = ConnectionState.Open Then

                Dim strSQL As String
                Dim cmd As OleDb.OleDbCommand

                ' `fkarticolo` is an `Integer`, so putting it straight into the SQL text can only
                ' produce a number.
                strSQL = "DELETE FROM taglie_colori WHERE fkart=" & fkarticolo

                cmd = New OleDb.OleDbCommand(strSQL, objcn)
                'se la transazione è stata aperta, aggiungo la transazione al comando
                If Not IsNothing(objTr) Then cmd.Transaction = objTr

                cmd.ExecuteNonQuery()
                cmd = Nothing


                ' Each row is inserted with the item's own `fk_articolo`, not `fkarticolo`. The
                ' delete and the inserts refer to the same article only when the two match. An
                ' empty list deletes the rows, skips this loop and still returns `True`.
                For i As Integer = 0 To obj.Count - 1

                    strSQL = "INSERT INTO taglie_colori (fkart,taglia,colore,codbarre) VALUES (@fkart,@taglia,@colore,@codbarre)"

                    ' A new command per item keeps each insert's four positional parameters
                    ' separate from the others.
                    Dim cmd1 As New OleDb.OleDbCommand(strSQL, objcn)

                    'aggiungo parametri al command
                    aggiungi_parametro(cmd1, "@fkart", OleDb.OleDbType.Integer, obj(i).fk_articolo)
                    ' Appending "" turns a `Nothing` string into an empty string before it is
                    ' bound.
                    aggiungi_parametro(cmd1, "@taglia", OleDb.OleDbType.VarChar, obj(i).taglia & "")
                    aggiungi_parametro(cmd1, "@colore", OleDb.OleDbType.VarChar, obj(i).colore & "")
                    aggiungi_parametro(cmd1, "@codbarre", OleDb.OleDbType.VarChar, obj(i).barcode & "")

                    'se la transazione è stata aperta, aggiungo la transazione al comando
                    If Not IsNothing(objTr) Then cmd1.Transaction = objTr

                    Dim n_record As Integer

                    'eseguo la query
                    n_record = cmd1.ExecuteNonQuery
                    cmd1 = Nothing

                    ' On the first insert that writes no row, the method returns `False` at once.
                    ' The delete and any earlier inserts stay unless the caller rolls back
                    ' `objTr`.
                    If n_record = 0 Then
                        inserimento_record_tabella_barcode_taglie_colori = False
                        Return inserimento_record_tabella_barcode_taglie_colori
                    End If
                Next

                inserimento_record_tabella_barcode_taglie_colori = True


            Else
                ' With a closed connection nothing is deleted or inserted and the result stays
                ' `False`.
                msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            inserimento_record_tabella_barcode_taglie_colori = False
            MsgBox(ex.Message & " - inserimento_record_tabella_barcode_taglie_colori", MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return inserimento_record_tabella_barcode_taglie_colori
    End Function

    ''' <summary>
    ''' Lists all size/colour/barcode rows of one article. It returns an empty list when there are
    ''' none, and `Nothing` when the connection is closed or the query fails.
    ''' </summary>
    Function elenco_record_tabella_barcode_taglie_colori(fkarticolo As Integer) As List(Of model_barcode_taglie_colori)
        elenco_record_tabella_barcode_taglie_colori = Nothing
        Dim list_model As List(Of model_barcode_taglie_colori)

        Try

            'verifico che la connessione sia aperta
            If objcn.State = ConnectionState.Open Then

                Dim strSQL As String

                ' `fkarticolo` is an `Integer`, so it is added to the SQL text directly rather
                ' than as a parameter.
                strSQL = "SELECT fkart,taglia,colore,codbarre FROM taglie_colori WHERE fkart=" & fkarticolo

                'definisco un nuovo comando
                Dim cmd As New OleDb.OleDbCommand
                cmd.CommandText = strSQL

                'se la transazione è stata aperta, aggiungo la transazione al comando
                If Not IsNothing(objTr) Then cmd.Transaction = objTr

                'passo la connessione
                cmd.Connection = objcn

                Dim objreader As OleDb.OleDbDataReader

                'leggo il risultato della query
                objreader = cmd.ExecuteReader

                cmd = Nothing

                Dim obj As model_barcode_taglie_colori
                ' The list is created before any rows are read, so an article with no rows still
                ' yields an empty list rather than `Nothing`.
                list_model = New List(Of model_barcode_taglie_colori)

                'verifico se la query ha prodotto un risultato
                If objreader.HasRows Then


                    While objreader.Read

                        obj = New model_barcode_taglie_colori

                        'accedo alle proprietà dell'oggetto
                        With obj

                            .taglia = objreader("taglia").ToString
                            .colore = objreader("colore").ToString
                            .barcode = objreader("codbarre").ToString
                            ' `fkart` is read without a null check, unlike the text columns above.
                            .fk_articolo = objreader("fkart")

                        End With
                        list_model.Add(obj)

                        obj = Nothing
                    End While

                End If

                'chiudo il reader
                objreader.Close()
                objreader = Nothing

                ' Set only after the reader has been closed, so a failure while reading returns
                ' `Nothing`, never a partly filled list.
                elenco_record_tabella_barcode_taglie_colori = list_model

            Else
                msg_Errore_connesione_database()
            End If


        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_barcode_taglie_colori", MsgBoxStyle.Critical, "DrateZo")
            elenco_record_tabella_barcode_taglie_colori = Nothing
        End Try

        Return elenco_record_tabella_barcode_taglie_colori
    End Function

    ''' <summary>
    ''' Deletes every size/colour/barcode row of one article. It returns `True` only when at least
    ''' one row was removed, so an article with no rows gives `False`, the same as a failure.
    ''' </summary>
    Function elimina_record_tabella_barcode_taglie_colori(fkarticolo As Integer) As Boolean
        elimina_record_tabella_barcode_taglie_colori = False

        Try

            'verifico che la connessione sia aperta
            If objcn.State = ConnectionState.Open Then

                Dim strSQL As String

                Dim cmd As OleDb.OleDbCommand
                strSQL = "DELETE FROM taglie_colori WHERE fkart=@fkart"

                cmd = New OleDb.OleDbCommand(strSQL, objcn)
                'se la transazione è stata aperta, aggiungo la transazione al comando

                aggiungi_parametro(cmd, "@id_prodotto", OleDb.OleDbType.Integer, fkarticolo)

                ' OleDb binds by position, so the one parameter added above fills the single
                ' `@fkart` placeholder whatever name it was given.
                If Not IsNothing(objTr) Then cmd.Transaction = objTr

                Dim n_record As Integer

                'eseguo la query
                n_record = cmd.ExecuteNonQuery
                cmd = Nothing

                ' `n_record` counts the deleted rows; e.g. an article with three rows gives 3 and
                ' so `True`.
                If n_record > 0 Then
                    elimina_record_tabella_barcode_taglie_colori = True
                End If

            Else
                msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            elimina_record_tabella_barcode_taglie_colori = False
            MsgBox(ex.Message & " - elimina_record_tabella_barcode_taglie_colori", MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return elimina_record_tabella_barcode_taglie_colori
    End Function

    ''' <summary>
    ''' Finds every size/colour row carrying exactly the given barcode. The same code stored under
    ''' several articles returns one entry per row, each with its own `fk_articolo`.
    ''' </summary>
    Function elenco_record_tabella_barcode_taglie_colori_da_barcode(barcode As String) As List(Of model_barcode_taglie_colori)
        elenco_record_tabella_barcode_taglie_colori_da_barcode = Nothing
        Dim list_model As List(Of model_barcode_taglie_colori)

        Try

            'verifico che la connessione sia aperta
            If objcn.State = ConnectionState.Open Then

                Dim strSQL As String

                strSQL = "SELECT fkart,taglia,colore,codbarre FROM taglie_colori WHERE codbarre=@codbarre"

                'definisco un nuovo comando
                Dim cmd As New OleDb.OleDbCommand

                'aggiungo parametri al command e passo i parametri
                aggiungi_parametro(cmd, "@codbarre", OleDb.OleDbType.VarChar, barcode)

                'imposto la stringa sql
                cmd.CommandText = strSQL

                'se la transazione è stata aperta, aggiungo la transazione al comando
                If Not IsNothing(objTr) Then cmd.Transaction = objTr

                'passo la connessione
                cmd.Connection = objcn

                Dim objreader As OleDb.OleDbDataReader

                'leggo il risultato della query
                objreader = cmd.ExecuteReader

                cmd = Nothing

                Dim obj As model_barcode_taglie_colori
                ' As in the list by article, no match gives an empty list, while a closed
                ' connection or an exception gives `Nothing`.
                list_model = New List(Of model_barcode_taglie_colori)

                'verifico se la query ha prodotto un risultato
                If objreader.HasRows Then


                    While objreader.Read

                        obj = New model_barcode_taglie_colori

                        'accedo alle proprietà dell'oggetto
                        With obj

                            .taglia = objreader("taglia").ToString
                            .colore = objreader("colore").ToString
                            .barcode = objreader("codbarre").ToString
                            .fk_articolo = objreader("fkart")

                        End With
                        list_model.Add(obj)

                        obj = Nothing
                    End While

                End If

                'chiudo il reader
                objreader.Close()
                objreader = Nothing

                elenco_record_tabella_barcode_taglie_colori_da_barcode = list_model

            Else
                msg_Errore_connesione_database()
            End If


        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_barcode_taglie_colori_da_barcode", MsgBoxStyle.Critical, "DrateZo")
            elenco_record_tabella_barcode_taglie_colori_da_barcode = Nothing
        End Try

        Return elenco_record_tabella_barcode_taglie_colori_da_barcode
    End Function

    ''' <summary>
    ''' Inserts one packaging record with a caller-supplied `id_imballo`. It returns `True` only
    ''' when exactly one row is written.
    ''' </summary>
    Public Function inserimento_record_tabella_imballi(ByVal obj As model_imballi) As Boolean
        inserimento_record_tabella_imballi = False

        Try

            ' An `id_imballo` of -1 is treated as a counter error: the method shows the counter
            ' message and exits with `False` without touching the database.
            If obj.id_imballo = -1 Then

                msg_Errore_contatore()
                Exit Function
            End If

            'verifico che la connessione sia aperta
            If objcn.State = ConnectionState.Open Then

                'verifico se l'indice è già presente
                If verifica_indice("imballi", "id_imballo", "", obj.id_imballo, 0, objcn, objTr) = False Then
                    'msgbox che avverte per errore di indice
                    msg_Errore_indice()
                    ' `Exit Function` returns the value already assigned, `False`, so a rejected
                    ' index writes nothing.
                    Exit Function
                End If

                Dim strSQL As String

                ' The placeholder order must match the order in which the parameters are added
                ' below, because OleDb binds them by position, not by name.
                strSQL = "INSERT INTO imballi " & _
                            "(" & _
                                "id_imballo," & _
                                "descrizione_imballo," & _
                                "peso_netto," & _
                                "peso_lordo," & _
                                "tara," & _
                                "dscat," & _
                                "fk_ivaimb," & _
                                "fkumimb," & _
                                "scorta_imb," & _
                                "fkforn," & _
                                "cdlt1," & _
                                "bliv" & _
                            ") VALUES (" & _
                                "@id_imballo," & _
                                "@descrizione_imballo," & _
                                "@peso_netto," & _
                                "@peso_lordo," & _
                                "@tara," & _
                                "@dscat," & _
                                "@fk_ivaimb," & _
                                "@fkumimb," & _
                                "@scorta_imb," & _
                                "@fkforn," & _
                                "@cdlt1," & _
                                "@bliv" & _
                            ")"

                Dim cmd As New OleDb.OleDbCommand(strSQL, objcn)

                'aggiungo parametri al command

                aggiungi_parametro(cmd, "@id_imballo", OleDb.OleDbType.Integer, obj.id_imballo)
                aggiungi_parametro(cmd, "@descrizione_imballo", OleDb.OleDbType.VarChar, obj.descrizione_imballo & "")
                aggiungi_parametro(cmd, "@peso_netto", OleDb.OleDbType.Double, obj.peso_netto)
                aggiungi_parametro(cmd, "@peso_lordo", OleDb.OleDbType.Double, obj.peso_lordo)
                aggiungi_parametro(cmd, "@tara", OleDb.OleDbType.Double, obj.tara)
                ' `descrizione_sotto_imballo` is stored in the `dscat` column as long text.
                aggiungi_parametro(cmd, "@dscat", OleDb.OleDbType.LongVarChar, obj.descrizione_sotto_imballo & "")
                aggiungi_parametro(cmd, "@fk_ivaimb", OleDb.OleDbType.Integer, obj.fk_iva)
                aggiungi_parametro(cmd, "@fkumimb", OleDb.OleDbType.Integer, obj.fk_um)
                aggiungi_parametro(cmd, "@scorta_imb", OleDb.OleDbType.Double, obj.scorta_minima)
                aggiungi_parametro(cmd, "@fkforn", OleDb.OleDbType.Integer, obj.fk_fornitore)
                aggiungi_parametro(cmd, "@cdlt1", OleDb.OleDbType.VarChar, obj.codice_lotto & "")
                ' `blocca_aliquota` is stored in the boolean column `bliv`.
                aggiungi_parametro(cmd, "@bliv", OleDb.OleDbType.Boolean, obj.blocca_aliquota)


                'se la transazione è stata aperta, aggiungo la transazione al comando
                If Not IsNothing(objTr) Then cmd.Transaction = objTr

                Dim n_record As Integer

                'eseguo la query
                n_record = cmd.ExecuteNonQuery
                cmd = Nothing

                ' Any affected-row count other than 1 leaves the result `False`.
                If n_record = 1 Then
                    'la query è andata a buon fine
                    inserimento_record_tabella_imballi = True

                End If
            Else
                msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            inserimento_record_tabella_imballi = False
            MsgBox(ex.Message & " - inserimento_record_tabella_imballi", MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return inserimento_record_tabella_imballi
    End Function

End Class
