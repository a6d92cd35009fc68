' Hands out numbers from the counter row idindice=9 of the indici table, loads one article flagged
' predbio together with its lookup descriptions, and checks whether an article code is already in
' use. Each method opens its own OleDb connection from stringa_di_connesione and writes its SQL
' into the shared query field before running it. contatore_record and crea_codice both read
' numeroindice and return it plus one, but only contatore_record writes the new value back. So,
' with no other writes in between, crea_codice returns the number that the next contatore_record
' call will hand out. Errors show a message box and return a sentinel: -1 for the counters,
' Nothing for the record and False for the code check.
Partial Public Class manager_tabella_articoli

    ''' <summary>
    ''' Advances the counter and returns the new value. For example, a stored numeroindice of 41
    ''' becomes 42, and 42 is returned. Returns -1 after any error.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim risultati As Integer = -1
        Dim tr As OleDb.OleDbTransaction = Nothing
        Dim cnn As OleDb.OleDbConnection = Nothing
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
            Dim oleDbcmd, cmd As OleDb.OleDbCommand
            cnn = New OleDb.OleDbConnection
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()
            ' The SELECT and the UPDATE run in one transaction, so a failure between them rolls
            ' back and numeroindice keeps its old value.
            tr = cnn.BeginTransaction
            oleDbcmd = New OleDb.OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=9"
            oleDbcmd.Connection = cnn
            oleDbcmd.CommandText = query
            oleDbcmd.Transaction = tr
            reader = oleDbcmd.ExecuteReader
            Dim indice As Integer = 0
            ' The result of Read is not checked. If no row has idindice 9, the Item access below
            ' throws, and the Catch returns -1.
            reader.Read()
            indice = reader.Item("numeroindice")
            indice += 1
            ' The reader is closed before the UPDATE runs on the same connection and transaction.
            ' It is set to Nothing so the Catch does not close it a second time.
            reader.Close()
            reader = Nothing
            cmd = New OleDb.OleDbCommand
            ' indice is an Integer, so only digits are added to the SQL text.
            query = "UPDATE indici SET numeroindice=" & indice & " WHERE idindice=9"
            cmd.Connection = cnn
            cmd.CommandText = query
            cmd.Transaction = tr
            cmd.ExecuteNonQuery()
            oleDbcmd.Dispose()
            oleDbcmd = Nothing
            cmd.Dispose()
            cmd = Nothing
            ' After Commit, tr is set to Nothing so that a failure while releasing the connection
            ' does not lead the Catch to roll back a transaction that is already committed.
            tr.Commit()
            tr.Dispose()
            tr = Nothing
            cnn.Dispose()
            cnn.Close()
            cnn = Nothing
            ' The result is set only after the commit and cleanup have finished, so any earlier
            ' exception leaves -1.
            risultati = indice
        Catch ex As Exception
            If reader IsNot Nothing Then
                reader.Close()
                reader = Nothing
            End If
            If tr IsNot Nothing Then
                ' Undoes the UPDATE if it has already run, so the counter is never left half
                ' advanced.
                tr.Rollback()
                tr.Dispose()
                tr = Nothing
            End If
            If cnn IsNot Nothing Then
                cnn.Close()
                cnn.Dispose()
                cnn = Nothing
            End If
            MsgBox(ex.Message, vbCritical, "Contatore record")
            risultati = -1
        End Try
        Return risultati
    End Function
    ''' <summary>
    ''' Returns numeroindice plus one without storing it. For example, a stored 41 returns 42 and
    ''' the table still holds 41, so repeated calls return the same value until contatore_record
    ''' advances the counter. Returns -1 after any error.
    ''' </summary>
    Public Function crea_codice() As Integer
        Dim risultati As Integer = -1
        Dim tr As OleDb.OleDbTransaction = Nothing
        Dim cnn As OleDb.OleDbConnection = Nothing
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
            Dim cmd As OleDb.OleDbCommand
            cnn = New OleDb.OleDbConnection
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()
            ' The transaction here covers only the SELECT, so its Commit changes no data.
            tr = cnn.BeginTransaction
            cmd = New OleDb.OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=9"
            cmd.Connection = cnn
            cmd.CommandText = query
            cmd.Transaction = tr
            reader = cmd.ExecuteReader
            Dim indice As Integer = 0
            reader.Read()
            indice = reader.Item("numeroindice")
            indice += 1
            reader.Close()
            reader = Nothing
            cmd.Dispose()
            cmd = Nothing
            ' tr is set to Nothing after Commit so the Catch cannot call Rollback on it.
            tr.Commit()
            tr.Dispose()
            tr = Nothing
            cnn.Dispose()
            cnn.Close()
            cnn = Nothing
            ' The result is assigned last, so a failure anywhere above still returns -1.
            risultati = indice
        Catch ex As Exception
            If reader IsNot Nothing Then
                reader.Close()
                reader = Nothing
            End If
            If tr IsNot Nothing Then
                tr.Rollback()
                tr.Dispose()
                tr = Nothing
            End If
            If cnn IsNot Nothing Then
                cnn.Close()
                cnn.Dispose()
                cnn = Nothing
            End If
            MsgBox(ex.Message, vbCritical, "Contatore record")
            risultati = -1
        End Try
        Return risultati
    End Function
    ''' <summary>
    ''' Only four distinct values exist, 0 to 3. The other seven names are aliases. For example,
    ''' inizia_con and elem_che_iniziano both equal iniziano (0), and articoli_analoghi equals
    ''' nessuno (3), so a comparison by value cannot tell an alias from the name it copies.
    ''' </summary>
    Public Enum voci
        iniziano = 0
        contegono = 1
        finiscono = 2
        nessuno = 3
        inizia_con = iniziano
        contiene_in_qualsiasi_posizione = contegono
        finisce_con = finiscono
        elem_che_iniziano = iniziano
        elem_che_contengono = contegono
        elem_che_finiscono = finiscono
        articoli_analoghi = nessuno
    End Enum
    ''' <summary>
    ''' Three numbered choices, 0 to 2. A value outside this range can still be stored in a variable
    ''' of this type, because an Enum does not enforce its members.
    ''' </summary>
    Public Enum cerca_per
        codice = 0
        descrizione = 1
        barcode = 2
    End Enum
    ''' <summary>
    ''' Builds a tabella_articoli from the first row of articoli where predbio is true, with
    ''' descriptions from the joined lookup tables. Returns Nothing when no row matches and also
    ''' after an error. The query has no ORDER BY, so when several articles are flagged, the SQL
    ''' does not decide which one comes first.
    ''' </summary>
    Public Function dettagli_record_bio(ByVal obj As tabella_articoli) As tabella_articoli
        Dim risultati As tabella_articoli = Nothing
        Dim cnn As OleDb.OleDbConnection = Nothing
        Dim Reader As OleDb.OleDbDataReader = Nothing
        Try
            ' Each LEFT JOIN is wrapped in parentheses, the form that Access/Jet SQL requires when
            ' joins are chained. aliquote_iva is joined three times, as AL1, AL2 and AL3, on the
            ' same fk_iva, to read codice_iva, iva and descrizione_iva. Because the joins are
            ' LEFT, an article with no matching lookup row is still returned, with DBNull in those
            ' columns.
            query = "SELECT id_prodotto,articoli.codice AS cdart,descrizione," & _
                    "articoli.fk_categoria AS fk_cat,categorie.descrizione_categoria AS ds_cat," & _
                "fk_sottocategoria,sottocategorie.descrizione_sottocategoria AS ds_sottocat," & _
                "fk_um,unita_misura.descrizione_um AS ds_um,prezzo_acquisto_netto,prezzo_acquisto_ivato," & _
                "articoli.fk_iva AS fk_iv,AL1.codice_iva AS cod_iva," & _
                "fk_anagrafica,anagrafica.denominazione AS dn_anag,codice_fornitore," & _
                "scorta_minima,riordino,barcode,annotazioni,AL2.iva AS iva," & _
                "AL3.descrizione_iva AS ds_iva,blocca_prezzo," & _
                "prezzo_netto_vendita,fk_idcatsian,dscatsian,fk_idorsian,dsorsian," & _
                "dsorsp,psp,ef,bio,fkcultivar,cultivar.descrizione_cultivar AS ds_cultivar," & _
                "fkregistro,registro_movimenti.descrizione_registro AS dsreg ,codlottoconf," & _
                "ct,incv,artsian,pz1,pz2,pz3,pz4,pz5,pz6,pz7,pz8,pz9,iv1,iv2,iv3,iv4," & _
                "iv5,iv6,iv7,iv8,iv9,dscmr,nmcl,peso,gczcash,predacqua,preddop,predbio FROM ((((((((articoli " & _
                " LEFT JOIN categorie ON articoli.fk_categoria=categorie.id_categoria)" & _
                " LEFT JOIN sottocategorie ON articoli.fk_sottocategoria=sottocategorie.id_sottocategoria)" & _
                " LEFT JOIN unita_misura ON articoli.fk_um=unita_misura.id_um)" & _
                " LEFT JOIN aliquote_iva AS AL1 ON articoli.fk_iva=AL1.id_iva)" & _
                " LEFT JOIN anagrafica ON articoli.fk_anagrafica=anagrafica.id_anagrafica)" & _
                " LEFT JOIN aliquote_iva AS AL2 ON articoli.fk_iva=AL2.id_iva)" & _
                " LEFT JOIN aliquote_iva AS AL3 ON articoli.fk_iva=AL3.id_iva)" & _
                " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar)" & _
                " LEFT JOIN registro_movimenti ON articoli.fkregistro=registro_movimenti.id_registro"
            ' Only articles with the predbio flag set can be returned.
            query &= " WHERE predbio=true"
            cnn = New OleDb.OleDbConnection
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()
            Dim cmd As OleDb.OleDbCommand
            cmd = New OleDb.OleDbCommand
            cmd.Connection = cnn
            cmd.CommandText = query
            Reader = cmd.ExecuteReader
            ' When there are no rows, risultati stays Nothing, and the cleanup after End If still
            ' closes the reader and the connection.
            If Reader.HasRows Then
                With Reader
                    .Read()
                    Dim temp As New tabella_articoli
                    With temp
                        ' Text fields go through ToString, which turns DBNull into an empty
                        ' string. The other fields are assigned exactly as they were read.
                        .id_prodotto = Reader.Item("id_prodotto")
                        .codice = Reader.Item("cdart").ToString
                        .descrizione = Reader.Item("descrizione").ToString
                        .fk_idcategoria = Reader.Item("fk_cat")
                        .descrizione_categoria = Reader.Item("ds_cat").ToString
                        .fk_idsottocategoria = Reader.Item("fk_sottocategoria")
                        .descrizione_sottocategoria = Reader.Item("ds_sottocat").ToString
                        .fk_idum = Reader.Item("fk_um")
                        .descrizione_um = Reader.Item("ds_um").ToString
                        .prezzo_acquistonetto = Reader.Item("prezzo_acquisto_netto")
                        .prezzo_acquistoivato = Reader.Item("prezzo_acquisto_ivato")
                        .fk_idiva = Reader.Item("fk_iv")
                        .cod_iva = Reader.Item("cod_iva").ToString
                        .fk_idanagrafica = Reader.Item("fk_anagrafica")
                        .denominazione_anagrafica = Reader.Item("dn_anag").ToString
                        .codice_fornitore = Reader.Item("codice_fornitore").ToString
                        .scorta_minima = Reader.Item("scorta_minima")
                        .riordino = Reader.Item("riordino")
                        .barcode = Reader.Item("barcode").ToString
                        .annotazione = Reader.Item("annotazioni").ToString
                        .iva = Reader.Item("iva")
                        .descrizione_iva = Reader.Item("ds_iva").ToString
                        ' Stock is taken from the giacenza helper. It gets the article id read
                        ' above, the fk_magazzino value already on temp, and the connection that
                        ' the open reader is using.
                        .giacenza = giacenza(.id_prodotto, .fk_magazzino, cnn)
                        .blocca_prezzo = Reader.Item("blocca_prezzo")
                        .prezzo_vendita_netto = Reader.Item("prezzo_netto_vendita")
                        .fk_categoria_sian = Reader.Item("fk_idcatsian")
                        .descrizione_categoria_sian = Reader.Item("dscatsian").ToString
                        .fk_origine_sian = Reader.Item("fk_idorsian")
                        .descrizione_origine_sian = Reader.Item("dsorsian").ToString
                        .descrizione_origine_specifica_sian = Reader.Item("dsorsp").ToString
                        .prima_spremitura = Reader.Item("psp")
                        .estratto_a_freddo = Reader.Item("ef")
                        .biologico = Reader.Item("bio")
                        .fk_cultivar = Reader.Item("fkcultivar")
                        .descrizione_cultivar = Reader.Item("ds_cultivar").ToString
                        .fkregistro = Reader.Item("fkregistro")
                        .descrizione_registro = Reader.Item("dsreg").ToString
                        .codice_lotto = Reader.Item("codlottoconf").ToString
                        .conto_terzi = Reader.Item("ct")
                        .in_conversione = Reader.Item("incv")
                        .sian = Reader.Item("artsian")
                        ' IsNumeric is False for DBNull and for non-numeric text, so a missing pz1
                        ' becomes 0 instead of raising an error. pz2 to pz9, peso and gczcash
                        ' follow the same pattern.
                        If IsNumeric(Reader.Item("pz1")) Then
                            .prezzo1 = Reader.Item("pz1")
                        Else
                            .prezzo1 = 0
                        End If
                        If IsNumeric(Reader.Item("pz2")) Then
                            .prezzo2 = Reader.Item("pz2")
                        Else
                            .prezzo2 = 0
                        End If
                        If IsNumeric(Reader.Item("pz3")) Then
                            .prezzo3 = Reader.Item("pz3")
                        Else
                            .prezzo3 = 0
                        End If
                        If IsNumeric(Reader.Item("pz4")) Then
                            .prezzo4 = Reader.Item("pz4")
                        Else
                            .prezzo4 = 0
                        End If
                        If IsNumeric(Reader.Item("pz5")) Then
                            .prezzo5 = Reader.Item("pz5")
                        Else
                            .prezzo5 = 0
                        End If
                        If IsNumeric(Reader.Item("pz6")) Then
                            .prezzo6 = Reader.Item("pz6")
                        Else
                            .prezzo6 = 0
                        End If
                        If IsNumeric(Reader.Item("pz7")) Then
                            .prezzo7 = Reader.Item("pz7")
                        Else
                            .prezzo7 = 0
                        End If
                        If IsNumeric(Reader.Item("pz8")) Then
                            .prezzo8 = Reader.Item("pz8")
                        Else
                            .prezzo8 = 0
                        End If
                        If IsNumeric(Reader.Item("pz9")) Then
                            .prezzo9 = Reader.Item("pz9")
                        Else
                            .prezzo9 = 0
                        End If
                        ' The iv1 to iv9 flags are assigned without a guard, unlike the prices.
                        .ivato_1 = Reader.Item("iv1")
                        .ivato_2 = Reader.Item("iv2")
                        .ivato_3 = Reader.Item("iv3")
                        .ivato_4 = Reader.Item("iv4")
                        .ivato_5 = Reader.Item("iv5")
                        .ivato_6 = Reader.Item("iv6")
                        .ivato_7 = Reader.Item("iv7")
                        .ivato_8 = Reader.Item("iv8")
                        .ivato_9 = Reader.Item("iv9")
                        .descrizione_cmr = Reader.Item("dscmr").ToString
                        .nomeclatura = Reader.Item("nmcl").ToString
                        If IsNumeric(Reader.Item("peso")) Then
                            .peso = Reader.Item("peso")
                        Else
                            .peso = 0
                        End If
                        If IsNumeric(Reader.Item("gczcash")) Then
                            .giacenza_cash = Reader.Item("gczcash")
                        Else
                            .giacenza_cash = 0
                        End If
                        .pred_acqua = Reader.Item("predacqua")
                        .pred_dop = Reader.Item("preddop")
                        .pred_bio = Reader.Item("predbio")
                    End With
                    risultati = temp
                End With
            End If
            ' Runs whether or not a row was found.
            Reader.Close()
            Reader = Nothing
            cmd.Dispose()
            cmd = Nothing
            cnn.Close()
            cnn.Dispose()
            cnn = Nothing
        Catch ex As Exception
            If Reader IsNot Nothing Then
                Reader.Close()
                Reader = Nothing
            End If
            If cnn IsNot Nothing Then
                cnn.Close()
                cnn.Dispose()
                cnn = Nothing
            End If
            ' The error returns Nothing, the same value as when no row is found, so a caller
            ' cannot tell the two cases apart.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            risultati = Nothing
        End Try
        Return risultati
    End Function
    ''' <summary>
    ''' Returns True when obj.codice can be used for a new article. An empty code always returns
    ''' True. Any other code returns True only if no row in articoli already has it. A duplicate
    ''' shows a warning and returns False, and so does any exception, which also shows the error
    ''' message.
    ''' </summary>
    Public Function controllo(ByVal obj As tabella_articoli) As Boolean
        Dim risultati As Boolean = False
        Try
            Dim cmd As OleDb.OleDbCommand
            Dim cnn As OleDb.OleDbConnection
            cnn = New OleDb.OleDbConnection
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()
            cmd = New OleDb.OleDbCommand
            cmd.Connection = cnn
            ' The code is passed as a parameter instead of being concatenated into the SQL text.
            ' An empty code has no duplicate, so it is not looked up.
            Dim tot As Integer = 0
            If obj.codice <> "" Then
                query = "SELECT COUNT(id_prodotto) FROM articoli " & _
                        " WHERE codice=@codice"
                ' The helper attaches the value to cmd under the name @codice as VarChar. With
                ' OleDb, parameters are matched by position, and the query has only this one.
                function_dll.aggiungi_parametro(cmd, "@codice", OleDb.OleDbType.VarChar, obj.codice)
                cmd.CommandText = query
                ' ExecuteScalar returns the COUNT, and that value is converted to Integer when it
                ' is assigned to tot.
                tot = cmd.ExecuteScalar
            End If
            ' For example, if one article already has code A1, tot is 1, so the user is warned and
            ' False is returned.
            If tot > 0 Then
                MsgBox("Attenzione codice già inserito", MsgBoxStyle.Exclamation, "DrateZo")
                cmd = Nothing
                cnn.Close()
                cnn.Dispose()
                cnn = Nothing
                risultati = False
                ' Returning here skips the Else branch, so this path releases the connection
                ' itself before it leaves.
                Return risultati
            Else
                risultati = True
                cmd.Dispose()
                cmd = Nothing
                cnn.Close()
                cnn.Dispose()
                cnn = Nothing
            End If
        Catch ex As Exception
            ' An error gives the same False as a duplicate code, so a database failure also stops
            ' the caller from going ahead.
            risultati = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return risultati
    End Function
End Class
