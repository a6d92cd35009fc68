' Loads article data into lists of model_articoli through the connection objcn and, when set, the
' transaction objTr that the class already holds. The first function builds a filtered query over
' articoli joined with its lookup tables, maps one object per row and returns them sorted by
' description. The second returns the distinct non-empty price-list codes found in articoli. Both
' need objcn to be open before the call; otherwise they show the shared connection-error message
' and return Nothing. An exception is shown in a message box and also yields Nothing, while a
' query with no matching rows yields an empty list, so callers can tell the two apart.
Imports System.Data.OleDb

Partial Public Class manager_bancadati
    Inherits Database

    ''' <summary>
    ''' Returns the active articles (disattivaart false) that match the filter values in obj;
    ''' passing Nothing lists every active article. Text filters are sent as command parameters,
    ''' while numeric and boolean filters are written straight into the SQL text.
    ''' </summary>
    Public Function elenco_record_tabella_articoli(ByVal obj As model_articoli) As List(Of model_articoli)
        Dim lista_record As List(Of model_articoli) = Nothing
        Try
            ' The connection is not opened here, so the caller must open objcn before calling.
            If objcn.State = ConnectionState.Open Then

                ' The LEFT JOINs keep articles whose foreign keys have no matching lookup row; the
                ' joined description columns then come back null and become empty strings through
                ' ToString below. The mapping code reads columns by the aliases set here (cdart,
                ' fk_cat, ds_um and so on), so renaming an alias means changing the matching
                ' dr(...) lookup.
                Dim sql As String = "SELECT id_prodotto,articoli.codice AS cdart,descrizione,articoli.fk_categoria AS fk_cat,categorie.descrizione_categoria AS ds_cat,fk_sottocategoria,sottocategorie.descrizione_sottocategoria AS ds_sottocat,fk_um,unita_misura.descrizione_um AS ds_um,prezzo_acquisto_netto,prezzo_acquisto_ivato,articoli.fk_iva AS fk_iv ,aliquote_iva.codice_iva AS cod_iva ,aliquote_iva.descrizione_iva AS ds_iva,articoli.fk_anagrafica AS fk_idanag,anagrafica.denominazione AS dn_anag,codice_fornitore,scorta_minima,riordino,barcode,annotazioni,blocca_prezzo,prezzo_netto_vendita,fk_idcatsian,dscatsian,fk_idorsian,dsorsian,dsorsp,psp,ef,bio,fkcultivar,cultivar.descrizione_cultivar AS dscutl,ct,incv,fkregistro,registro_movimenti.descrizione_registro AS dsreg ,pz1,pz2,pz3,pz4,pz5,pz6,pz7,pz8,pz9,nmcl,pathart,pcolore,pscalarino FROM ((((((articoli  LEFT JOIN categorie ON articoli.fk_categoria=categorie.id_categoria) LEFT JOIN sottocategorie ON articoli.fk_sottocategoria=sottocategorie.id_sottocategoria) LEFT JOIN unita_misura ON articoli.fk_um=unita_misura.id_um) LEFT JOIN aliquote_iva ON articoli.fk_iva=aliquote_iva.id_iva) LEFT JOIN anagrafica ON articoli.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar) LEFT JOIN registro_movimenti ON articoli.fkregistro=registro_movimenti.id_registro WHERE disattivaart=false"

                Dim cmd As New OleDbCommand()


                ' When obj is Nothing this block is skipped and only the disattivaart condition
                ' applies.
                If Not (IsNothing(obj)) Then

                    If obj.codice <> "" Then
                        ' OleDb binds parameters by their position in the Parameters collection,
                        ' not by name. Parameters must therefore be added in the same order as
                        ' their placeholders appear in sql: codice, then descrizione, then
                        ' barcode, then dsorsp. A new parameterized filter has to keep that order
                        ' in both places.
                        sql += " AND articoli.codice LIKE @articoli.codice"
                        ' The match-mode flags choose the wildcard pattern. For codice "AB",
                        ' starting-with gives "AB%", containing gives "%AB%" and ending-with gives
                        ' "%AB". The description and barcode filters below use the same three
                        ' patterns.
                        If obj.vocicheiniziano Then
                            aggiungi_parametro(cmd, "@articoli.codice", OleDbType.VarChar, obj.codice & "%")
                        End If
                        If obj.vocichecontengono Then
                            aggiungi_parametro(cmd, "@articoli.codice", OleDbType.VarChar, "%" & obj.codice & "%")
                        End If
                        If obj.vocichefiniscono Then
                            aggiungi_parametro(cmd, "@articoli.codice", OleDbType.VarChar, "%" & obj.codice)
                        End If
                    End If

                    If obj.descrizione <> "" Then
                        sql += " AND descrizione LIKE @descrizione"
                        If obj.vocicheiniziano Then
                            aggiungi_parametro(cmd, "@descrizione", OleDbType.VarChar, obj.descrizione & "%")
                        End If
                        If obj.vocichecontengono Then
                            aggiungi_parametro(cmd, "@descrizione", OleDbType.VarChar, "%" & obj.descrizione & "%")
                        End If
                        If obj.vocichefiniscono Then
                            aggiungi_parametro(cmd, "@descrizione", OleDbType.VarChar, "%" & obj.descrizione)
                        End If
                    End If

                    If obj.barcode <> "" Then
                        sql += " AND barcode LIKE @barcode"
                        If obj.vocicheiniziano Then
                            aggiungi_parametro(cmd, "@barcode", OleDbType.VarChar, obj.barcode & "%")
                        End If
                        If obj.vocichecontengono Then
                            aggiungi_parametro(cmd, "@barcode", OleDbType.VarChar, "%" & obj.barcode & "%")
                        End If
                        If obj.vocichefiniscono Then
                            aggiungi_parametro(cmd, "@barcode", OleDbType.VarChar, "%" & obj.barcode)
                        End If
                    End If

                    ' Foreign-key filters are appended as literal numbers. A value of 0 or less
                    ' means no filter for registro and the SIAN category and origin, while
                    ' cultivar and supplier below are skipped only when exactly 0.
                    If obj.fkregistro > 0 Then
                        sql += " AND fkregistro=" & obj.fkregistro
                    End If
                    If obj.fk_categoria_sian > 0 Then
                        sql += " AND fk_idcatsian=" & obj.fk_categoria_sian
                    End If
                    If obj.fk_origine_sian > 0 Then
                        sql += " AND fk_idorsian=" & obj.fk_origine_sian
                    End If
                    ' The specific-origin text must match exactly, with no wildcards, unlike the
                    ' three LIKE filters above.
                    If obj.descrizione_origine_specifica_sian <> "" Then
                        sql += " AND dsorsp=@dsorsp"
                        aggiungi_parametro(cmd, "@dsorsp", OleDbType.VarChar, obj.descrizione_origine_specifica_sian)
                    End If

                    If obj.fk_cultivar <> 0 Then
                        sql += " AND fkcultivar=" & obj.fk_cultivar
                    End If
                    If obj.fk_idanagrafica <> 0 Then
                        sql += " AND fk_anagrafica=" & obj.fk_idanagrafica
                    End If
                    ' When lavorazione is set, each of the five processing flags is matched
                    ' exactly, so a false flag in obj requires the column to be false rather than
                    ' leaving it unfiltered. For example, with only biologico true the query
                    ' returns organic articles that are not cold-extracted, not first-pressed, not
                    ' third-party and not in conversion.
                    If obj.lavorazione Then
                        If obj.estratto_a_freddo Then
                            sql += " AND ef=true"
                        Else
                            sql += " AND ef=False"
                        End If
                        If obj.prima_spremitura Then
                            sql += " AND psp=true"
                        Else
                            sql += " AND psp=false"
                        End If
                        If obj.biologico Then
                            sql += " AND bio=true"
                        Else
                            sql += " AND bio=false"
                        End If
                        If obj.conto_terzi Then
                            sql += " AND ct=true"
                        Else
                            sql += " AND ct=false"
                        End If
                        If obj.in_conversione Then
                            sql += " AND incv=true"
                        Else
                            sql += " AND incv=false"
                        End If
                    End If

                End If

                ' ORDER BY is appended only after every filter, because it must close the
                ' statement.
                sql += " ORDER BY descrizione"

                cmd.CommandText = sql
                ' OleDb refuses to run a command on a connection with a pending transaction unless
                ' the command is enlisted in it. Enlisting also lets the read see changes the same
                ' transaction has not yet committed.
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                cmd.Connection = objcn

                Dim dr As OleDbDataReader = cmd.ExecuteReader
                ' Dropping the command reference does not affect the reader, which stays usable
                ' until it is closed.
                cmd = Nothing

                Dim lista As New List(Of model_articoli)
                ' The Finally closes the reader even when mapping a row fails, so the connection
                ' is not left with an open reader when the exception reaches the outer Catch.
                Try
                If dr.HasRows Then
                    While dr.Read

                        Dim mod_articoli As New model_articoli

                        With mod_articoli

                            ' Columns read without ToString are assigned as raw values. Text
                            ' columns use ToString, which turns DBNull into an empty string.
                            .id_prodotto = dr("id_prodotto")
                            .codice = dr("cdart").ToString
                            .descrizione = dr("descrizione").ToString
                            .fk_idcategoria = dr("fk_cat")
                            .descrizione_categoria = dr("ds_cat").ToString
                            .fk_idsottocategoria = dr("fk_sottocategoria")
                            .descrizione_sottocategoria = dr("ds_sottocat").ToString
                            .fk_idum = dr("fk_um")
                            .descrizione_um = dr("ds_um").ToString
                            .prezzo_acquistonetto = dr("prezzo_acquisto_netto")
                            .prezzo_acquistoivato = dr("prezzo_acquisto_ivato")
                            .fk_idiva = dr("fk_iv")
                            .descrizione_iva = dr("ds_iva").ToString
                            .cod_iva = dr("cod_iva").ToString
                            ' cod_iva becomes the code followed by the description when a
                            ' description exists. For example, code "22" with description
                            ' "Ordinaria" gives "22 - Ordinaria", while descrizione_iva keeps the
                            ' description alone.
                            If dr("ds_iva").ToString <> "" Then
                                .cod_iva &= " - " & dr("ds_iva").ToString
                            End If
                            .fk_idanagrafica = dr("fk_idanag")
                            .denominazione_anagrafica = dr("dn_anag").ToString
                            .codice_fornitore = dr("codice_fornitore").ToString
                            .scorta_minima = dr("scorta_minima")
                            .riordino = dr("riordino")
                            .barcode = dr("barcode").ToString
                            .annotazione = dr("annotazioni").ToString
                            .blocca_prezzo = dr("blocca_prezzo")
                            .prezzo_vendita_netto = dr("prezzo_netto_vendita")
                            .fk_categoria_sian = dr("fk_idcatsian")
                            .descrizione_categoria_sian = dr("dscatsian").ToString
                            .fk_origine_sian = dr("fk_idorsian")
                            .descrizione_origine_sian = dr("dsorsian").ToString
                            .descrizione_origine_specifica_sian = dr("dsorsp").ToString
                            .prima_spremitura = dr("psp")
                            .estratto_a_freddo = dr("ef")
                            .biologico = dr("bio")
                            .fk_cultivar = dr("fkcultivar")
                            .descrizione_cultivar = dr("dscutl").ToString
                            .conto_terzi = dr("ct")
                            .in_conversione = dr("incv")
                            .fkregistro = dr("fkregistro")
                            .descrizione_registro = dr("dsreg").ToString

                            ' IsNumeric returns False for DBNull and for non-numeric text, so an
                            ' empty or invalid price column yields 0 instead of a failed
                            ' assignment. The same rule applies to pz2 through pz9.
                            If IsNumeric(dr("pz1")) Then
                                .prezzo1 = dr("pz1")
                            Else
                                .prezzo1 = 0
                            End If

                            If IsNumeric(dr("pz2")) Then
                                .prezzo2 = dr("pz2")
                            Else
                                .prezzo2 = 0
                            End If

                            If IsNumeric(dr("pz3")) Then
                                .prezzo3 = dr("pz3")
                            Else
                                .prezzo3 = 0
                            End If

                            If IsNumeric(dr("pz4")) Then
                                .prezzo4 = dr("pz4")
                            Else
                                .prezzo4 = 0
                            End If

                            If IsNumeric(dr("pz5")) Then
                                .prezzo5 = dr("pz5")
                            Else
                                .prezzo5 = 0
                            End If

                            If IsNumeric(dr("pz6")) Then
                                .prezzo6 = dr("pz6")
                            Else
                                .prezzo6 = 0
                            End If

                            If IsNumeric(dr("pz7")) Then
                                .prezzo7 = dr("pz7")
                            Else
                                .prezzo7 = 0
                            End If

                            If IsNumeric(dr("pz8")) Then
                                .prezzo8 = dr("pz8")
                            Else
                                .prezzo8 = 0
                            End If

                            If IsNumeric(dr("pz9")) Then
                                .prezzo9 = dr("pz9")
                            Else
                                .prezzo9 = 0
                            End If

                            .nomeclatura = dr("nmcl").ToString
                            .path_articolo = dr("pathart").ToString
                            .colore = dr("pcolore").ToString
                            .scalarino = dr("pscalarino").ToString

                            'imposto la descrizione articolo con cultivar
                            .articolo_con_cultivar = .descrizione
                            ' For example, description "Olio" with cultivar "Coratina" gives "Olio
                            ' - Coratina"; without a cultivar the value is the description alone.
                            If .descrizione_cultivar <> "" Then .articolo_con_cultivar &= " - " & .descrizione_cultivar

                        End With

                        lista.Add(mod_articoli)

                    End While
                End If

                Finally
                dr.Close()
                dr = Nothing
                End Try

                ' The list is assigned only after every row is mapped and the reader is closed, so
                ' a failure partway through returns Nothing, never a partial list.
                lista_record = lista
            Else
                Call function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' The function name is appended so the message shows where the error arose, and the
            ' result is reset to Nothing for the caller.
            MsgBox(ex.Message & " - elenco_record_tabella_articoli", MsgBoxStyle.Critical, "DrateZo")
            lista_record = Nothing
        End Try
        Return lista_record
    End Function


    ''' <summary>
    ''' Returns one model_articoli per distinct non-empty tiplst value, with only tipo_listino
    ''' filled in. The query has no disattivaart filter, so codes used only by deactivated articles
    ''' are included. With no ORDER BY, the list comes back in whatever order the database returns.
    ''' </summary>
    Public Function elenco_record_tabella_articoli_raggruppa_codici_listino_acquisto() As List(Of model_articoli)

        'inizializzo il valore da ritornare
        Dim lista_record As List(Of model_articoli) = Nothing
        Try
            'controllo se la connessione è aperta
            If objcn.State = ConnectionState.Open Then

                'preparo il comando sql e l'oggetto command
                Dim sql As String = "SELECT DISTINCT tiplst  FROM articoli WHERE tiplst <>''"
                ' In SQL a comparison with NULL is never true, so the tiplst <> '' condition above
                ' excludes null codes as well as empty ones.
                Dim cmd As New OleDbCommand()
                cmd.CommandText = sql
                ' The command is enlisted in the pending transaction for the same reason as in the
                ' first function.
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                cmd.Connection = objcn

                'eseguo la query
                Dim dr As OleDbDataReader = cmd.ExecuteReader
                cmd = Nothing

                'creo l'oggetto lista
                Dim lista As New List(Of model_articoli)

                'controllo se ci sono dei record
                If dr.HasRows Then
                    While dr.Read

                        'inizializzo e mappo l'oggetto
                        Dim mod_articoli As New model_articoli
                        With mod_articoli
                            ' Every other property keeps the default that model_articoli gives it,
                            ' so callers should read only tipo_listino from these objects.
                            .tipo_listino = dr("tiplst").ToString
                        End With

                        'aggiungo l'oggetto alla lista
                        lista.Add(mod_articoli)

                    End While
                End If

                'chiudo il data reader e lo elimino
                dr.Close()
                dr = Nothing

                'imposto il valore da ritornare
                lista_record = lista
            Else
                ' With a closed connection no query runs, and the function returns Nothing, just
                ' as it does after an exception.
                Call function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_articoli_raggruppa_codici_listino_acquisto", MsgBoxStyle.Critical, "DrateZo")
            lista_record = Nothing
        End Try
        Return lista_record

    End Function


End Class
