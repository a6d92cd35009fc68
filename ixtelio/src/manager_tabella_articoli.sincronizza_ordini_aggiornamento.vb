' Two routines write the articoli table over OleDb, each on its own connection and inside one
' transaction. sincronizza_con_ordini deletes every article flagged ordini and inserts the given
' list in its place, numbering the new rows with consecutive id_prodotto values starting from
' contatore_record(). aggiornamento_record first calls campi_obbligatori and continues only when
' it returns False. It then rewrites one article by id_prodotto and copies its SIAN category,
' register and cultivar keys onto the magazzino rows that reference it. Both build their SQL in
' the query variable declared outside these methods, return True only after a commit, and on any
' exception roll back, show a message box and return False.
Imports ixtelio.function_dll
Imports ixtelio.messaggi
Imports ixtelio.collega_database

Imports System.Data.OleDb

Partial Public Class manager_tabella_articoli

    ''' <summary>
    ''' Replaces all ordini rows as one unit: the DELETE and every INSERT share one transaction, so
    ''' a failure on any row rolls back the delete as well and leaves the previous set in place. An
    ''' empty list still commits the DELETE and leaves no ordini rows. A Nothing list throws at
    ''' obj.Count inside the Try, which rolls back and returns False.
    ''' </summary>
    Function sincronizza_con_ordini(ByVal obj As List(Of tabella_articoli)) As Boolean
        Dim conferma As Boolean = False
        Dim tran As OleDb.OleDbTransaction = Nothing
        ' The connection is created outside the Try so the Catch block can still reach it and
        ' dispose it when Open or a later step throws.
        Dim cnn As New OleDb.OleDbConnection
        Try
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()
            ' Every command below gets this transaction assigned explicitly, because OleDb refuses
            ' to run a command on a connection with a pending local transaction unless the command
            ' is enlisted in it.
            tran = cnn.BeginTransaction
            Dim cmm As New OleDbCommand
            cmm.Connection = cnn
            ' Removes only the rows this method created earlier, since every row it inserts
            ' carries ordini = True. Articles with ordini false are left untouched.
            query = "DELETE FROM articoli WHERE ordini=true"
            cmm.CommandText = query
            cmm.Transaction = tran
            cmm.ExecuteNonQuery()
            ' The id is read once and then incremented locally for each row. For example, if
            ' contatore_record returns 120 and the list holds three items, the rows get
            ' id_prodotto 120, 121 and 122.
            Dim id_anagrafica As Integer = contatore_record()
            For i As Integer = 0 To obj.Count - 1
                ' A fresh command is built for each row so its parameter collection starts empty.
                ' Reusing one command would pile a second set of parameters onto the first.
                Dim cmm2 As New OleDbCommand
                cmm2.Connection = cnn
                ' OleDb binds parameters by position, not by the @names. The aggiungi_parametro
                ' calls below must therefore follow exactly the order of this VALUES list, and
                ' adding or moving a column means changing both in step.
                query = "INSERT INTO articoli (id_prodotto,codice,descrizione,fk_categoria,fk_sottocategoria,fk_um,prezzo_acquisto_netto,prezzo_acquisto_ivato,fk_iva,fk_anagrafica,codice_fornitore,scorta_minima,riordino,barcode,annotazioni,blocca_prezzo,prezzo_netto_vendita,fk_idcatsian,dscatsian,fk_idorsian,dsorsian,dsorsp,psp,ef,bio,fkcultivar,fkregistro,codlottoconf,ct,incv,artsian,pz1,pz2,pz3,pz4,pz5,pz6,pz7,pz8,pz9,iv1,iv2,iv3,iv4,iv5,iv6,iv7,iv8,iv9,dscmr,nmcl,ordini,peso,gczcash) VALUES (@id_prodotto,@codice,@descrizione,@fk_categoria,@fk_sottocategoria,@fk_um,@prezzo_acquisto_netto,@prezzo_acquisto_ivato,@fk_iva,@fk_anagrafica,@codice_fornitore,@scorta_minima,@riordino,@barcode,@annotazioni,@blocca_prezzo,@prezzo_netto_vendita,@fk_idcatsian,@dscatsian,@fk_idorsian,@dsorsian,@dsorsp,@psp,@ef,@bio,@fkcultivar,@fkregistro,@codlottoconf,@ct,@incv,@artsian,@pz1,@pz2,@pz3,@pz4,@pz5,@pz6,@pz7,@pz8,@pz9,@iv1,@iv2,@iv3,@iv4,@iv5,@iv6,@iv7,@iv8,@iv9,@dscmr,@nmcl,@ordini,@peso,@gczcash)"
                ' id_prodotto comes from the local counter rather than from the list item, so any
                ' id_prodotto already set on the objects is ignored here.
                aggiungi_parametro(cmm2, "@id_prodotto", OleDbType.Integer, id_anagrafica)
                ' Concatenating with "" turns a Nothing string into an empty string in VB, so
                ' missing text is stored as "" rather than causing an error or a null.
                aggiungi_parametro(cmm2, "@codice", OleDbType.VarChar, obj(i).codice & "")
                aggiungi_parametro(cmm2, "@descrizione", OleDbType.VarChar, obj(i).descrizione & "")
                aggiungi_parametro(cmm2, "@fk_categoria", OleDbType.Integer, obj(i).fk_idcategoria)
                aggiungi_parametro(cmm2, "@fk_sottocategoria", OleDbType.Integer, obj(i).fk_idsottocategoria)
                aggiungi_parametro(cmm2, "@fk_um", OleDbType.Integer, obj(i).fk_idum)
                aggiungi_parametro(cmm2, "@prezzo_acquisto_netto", OleDbType.Double, obj(i).prezzo_acquistonetto)
                aggiungi_parametro(cmm2, "@prezzo_acquisto_ivato", OleDbType.Double, obj(i).prezzo_acquistoivato)
                aggiungi_parametro(cmm2, "@fk_iva", OleDbType.Integer, obj(i).fk_idiva)
                aggiungi_parametro(cmm2, "@fk_anagrafica", OleDbType.Integer, obj(i).fk_idanagrafica)
                aggiungi_parametro(cmm2, "@codice_fornitore", OleDbType.VarChar, obj(i).codice_fornitore & "")
                aggiungi_parametro(cmm2, "@scorta_minima", OleDbType.Double, obj(i).scorta_minima)
                aggiungi_parametro(cmm2, "@riordino", OleDbType.Integer, obj(i).riordino)
                aggiungi_parametro(cmm2, "@barcode", OleDbType.VarChar, obj(i).barcode & "")
                aggiungi_parametro(cmm2, "@annotazioni", OleDbType.VarChar, obj(i).annotazione & "")
                aggiungi_parametro(cmm2, "@blocca_prezzo", OleDbType.Boolean, obj(i).blocca_prezzo)
                aggiungi_parametro(cmm2, "@prezzo_netto_vendita", OleDbType.Double, obj(i).prezzo_vendita_netto)
                aggiungi_parametro(cmm2, "@fk_idcatsian", OleDbType.Integer, obj(i).fk_categoria_sian)
                aggiungi_parametro(cmm2, "@dscatsian", OleDbType.VarChar, obj(i).descrizione_categoria_sian & "")
                aggiungi_parametro(cmm2, "@fk_idorsian", OleDbType.Integer, obj(i).fk_origine_sian)
                aggiungi_parametro(cmm2, "@dsorsian", OleDbType.VarChar, obj(i).descrizione_origine_sian & "")
                aggiungi_parametro(cmm2, "@dsorsp", OleDbType.LongVarChar, obj(i).descrizione_origine_specifica_sian & "")
                aggiungi_parametro(cmm2, "@psp", OleDbType.Boolean, obj(i).prima_spremitura)
                aggiungi_parametro(cmm2, "@ef", OleDbType.Boolean, obj(i).estratto_a_freddo)
                aggiungi_parametro(cmm2, "@bio", OleDbType.Boolean, obj(i).biologico)
                aggiungi_parametro(cmm2, "@fkcultivar", OleDbType.Integer, obj(i).fk_cultivar)
                aggiungi_parametro(cmm2, "@fkregistro", OleDbType.Integer, obj(i).fkregistro)
                aggiungi_parametro(cmm2, "@codlottoconf", OleDbType.VarChar, obj(i).codice_lotto & "")
                aggiungi_parametro(cmm2, "@ct", OleDbType.Boolean, obj(i).conto_terzi)
                aggiungi_parametro(cmm2, "@incv", OleDbType.Boolean, obj(i).in_conversione)
                aggiungi_parametro(cmm2, "@artsian", OleDbType.Boolean, obj(i).sian)
                aggiungi_parametro(cmm2, "@pz1", OleDbType.Double, obj(i).prezzo1)
                aggiungi_parametro(cmm2, "@pz2", OleDbType.Double, obj(i).prezzo2)
                aggiungi_parametro(cmm2, "@pz3", OleDbType.Double, obj(i).prezzo3)
                aggiungi_parametro(cmm2, "@pz4", OleDbType.Double, obj(i).prezzo4)
                aggiungi_parametro(cmm2, "@pz5", OleDbType.Double, obj(i).prezzo5)
                aggiungi_parametro(cmm2, "@pz6", OleDbType.Double, obj(i).prezzo6)
                aggiungi_parametro(cmm2, "@pz7", OleDbType.Double, obj(i).prezzo7)
                aggiungi_parametro(cmm2, "@pz8", OleDbType.Double, obj(i).prezzo8)
                aggiungi_parametro(cmm2, "@pz9", OleDbType.Double, obj(i).prezzo9)
                aggiungi_parametro(cmm2, "@iv1", OleDbType.Boolean, obj(i).ivato_1)
                aggiungi_parametro(cmm2, "@iv2", OleDbType.Boolean, obj(i).ivato_2)
                aggiungi_parametro(cmm2, "@iv3", OleDbType.Boolean, obj(i).ivato_3)
                aggiungi_parametro(cmm2, "@iv4", OleDbType.Boolean, obj(i).ivato_4)
                aggiungi_parametro(cmm2, "@iv5", OleDbType.Boolean, obj(i).ivato_5)
                aggiungi_parametro(cmm2, "@iv6", OleDbType.Boolean, obj(i).ivato_6)
                aggiungi_parametro(cmm2, "@iv7", OleDbType.Boolean, obj(i).ivato_7)
                aggiungi_parametro(cmm2, "@iv8", OleDbType.Boolean, obj(i).ivato_8)
                aggiungi_parametro(cmm2, "@iv9", OleDbType.Boolean, obj(i).ivato_9)
                aggiungi_parametro(cmm2, "@dscmr", OleDbType.VarChar, obj(i).descrizione_cmr & "")
                aggiungi_parametro(cmm2, "@nmcl", OleDbType.VarChar, obj(i).nomeclatura & "")
                ' Hard-coded True is what makes these rows the target of the DELETE on the next
                ' synchronisation, whatever the source object holds.
                aggiungi_parametro(cmm2, "@ordini", OleDbType.Boolean, True)
                aggiungi_parametro(cmm2, "@peso", OleDbType.Double, obj(i).peso)
                aggiungi_parametro(cmm2, "@gczcash", OleDbType.Double, obj(i).giacenza_cash)
                cmm2.CommandText = query
                cmm2.Transaction = tran
                cmm2.ExecuteNonQuery()
                cmm2.Dispose()
                cmm2 = Nothing
                ' Incremented only after the row has been executed, so ids stay consecutive in
                ' list order.
                id_anagrafica += 1
            Next
            ' Reached only if every INSERT succeeded. tran and cnn are then set to Nothing so a
            ' later exception in this block would skip the rollback and the second dispose in the
            ' Catch.
            tran.Commit()
            tran.Dispose()
            tran = Nothing
            cnn.Close()
            cnn.Dispose()
            cnn = Nothing
            conferma = True
        Catch ex As Exception
            ' tran is still Nothing when the failure happened before BeginTransaction, for example
            ' when Open fails, so the rollback is skipped in that case.
            If tran IsNot Nothing Then tran.Rollback()
            If cnn IsNot Nothing Then cnn.Dispose()
            conferma = False
            ' The error is shown to the user here and the caller sees only False, so callers get
            ' no exception to inspect.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
        Return conferma
    End Function

    ''' <summary>
    ''' Updates one existing article, selected by obj.id_prodotto, together with its stock rows. The
    ''' method returns False without opening a connection when campi_obbligatori(obj) returns True.
    ''' </summary>
    Function aggiornamento_record(ByVal obj As tabella_articoli) As Boolean
        Dim conferma As Boolean = False
        ' No message is shown from this method on this path; the caller just receives False.
        If campi_obbligatori(obj) Then
            conferma = False
        Else
            Dim tran As OleDb.OleDbTransaction = Nothing
            Dim cnn As New OleDb.OleDbConnection
            Try
                cnn.ConnectionString = stringa_di_connesione
                cnn.Open()
                tran = cnn.BeginTransaction
                Dim cmm As New OleDbCommand
                cmm.Connection = cnn
                ' This statement sets more columns than the INSERT above (predacqua, preddop,
                ' predbio, pcolore, pscalarino, tiplst, f2 to f5). It does not touch ordini or
                ' gczcash, so those columns keep their stored values. The WHERE placeholder comes
                ' last and its parameter is added last, matching OleDb's positional binding.
                query = "UPDATE articoli SET codice=@codice,descrizione=@descrizione,fk_categoria=@fk_categoria,fk_sottocategoria=@fk_sottocategoria,fk_um=@fk_um,prezzo_acquisto_netto=@prezzo_acquisto_netto,prezzo_acquisto_ivato=@prezzo_acquisto_ivato,fk_iva=@fk_iva,fk_anagrafica=@fk_anagrafica,codice_fornitore=@codice_fornitore,scorta_minima=@scorta_minima,riordino=@riordino,barcode=@barcode,annotazioni=@annotazioni,blocca_prezzo=@blocca_prezzo,prezzo_netto_vendita=@prezzo_netto_vendita,fk_idcatsian=@fk_idcatsian,dscatsian=@dscatsian,fk_idorsian=@fk_idorsian,dsorsian=@dsorsian,dsorsp=@dsorsp,psp=@psp,ef=@ef,bio=@bio,fkcultivar=@fkcultivar,fkregistro=@fkregistro,codlottoconf=@codlottoconf,ct=@ct,incv=@incv,artsian=@artsian,pz1=@pz1,pz2=@pz2,pz3=@pz3,pz4=@pz4,pz5=@pz5,pz6=@pz6,pz7=@pz7,pz8=@pz8,pz9=@pz9,iv1=@iv1,iv2=@iv2,iv3=@iv3,iv4=@iv4,iv5=@iv5,iv6=@iv6,iv7=@iv7,iv8=@iv8,iv9=@iv9,dscmr=@dscmr,nmcl=@nmcl,peso=@peso,predacqua=@predacqua,preddop=@preddop,predbio=@predbio,pcolore=@pcolore,pscalarino=@pscalarino,tiplst=@tiplst,f2=@f2,f3=@f3,f4=@f4,f5=@f5 WHERE id_prodotto=@id_prodotto"
                aggiungi_parametro(cmm, "@codice", OleDbType.VarChar, obj.codice & "")
                aggiungi_parametro(cmm, "@descrizione", OleDbType.VarChar, obj.descrizione & "")
                aggiungi_parametro(cmm, "@fk_categoria", OleDbType.Integer, obj.fk_idcategoria)
                aggiungi_parametro(cmm, "@fk_sottocategoria", OleDbType.Integer, obj.fk_idsottocategoria)
                aggiungi_parametro(cmm, "@fk_um", OleDbType.Integer, obj.fk_idum)
                aggiungi_parametro(cmm, "@prezzo_acquisto_netto", OleDbType.Double, obj.prezzo_acquistonetto)
                aggiungi_parametro(cmm, "@prezzo_acquisto_ivato", OleDbType.Double, obj.prezzo_acquistoivato)
                aggiungi_parametro(cmm, "@fk_iva", OleDbType.Integer, obj.fk_idiva)
                aggiungi_parametro(cmm, "@fk_anagrafica", OleDbType.Integer, obj.fk_idanagrafica)
                aggiungi_parametro(cmm, "@codice_fornitore", OleDbType.VarChar, obj.codice_fornitore & "")
                aggiungi_parametro(cmm, "@scorta_minima", OleDbType.Double, obj.scorta_minima)
                aggiungi_parametro(cmm, "@riordino", OleDbType.Integer, obj.riordino)
                aggiungi_parametro(cmm, "@barcode", OleDbType.VarChar, obj.barcode & "")
                ' The text parameters use the same & "" conversion as the insert, so a Nothing
                ' property is written as an empty string.
                aggiungi_parametro(cmm, "@annotazioni", OleDbType.LongVarChar, obj.annotazione & "")
                aggiungi_parametro(cmm, "@blocca_prezzo", OleDbType.Boolean, obj.blocca_prezzo)
                aggiungi_parametro(cmm, "@prezzo_netto_vendita", OleDbType.Double, obj.prezzo_vendita_netto)
                aggiungi_parametro(cmm, "@fk_idcatsian", OleDbType.Integer, obj.fk_categoria_sian)
                aggiungi_parametro(cmm, "@dscatsian", OleDbType.VarChar, obj.descrizione_categoria_sian & "")
                aggiungi_parametro(cmm, "@fk_idorsian", OleDbType.Integer, obj.fk_origine_sian)
                aggiungi_parametro(cmm, "@dsorsian", OleDbType.VarChar, obj.descrizione_origine_sian & "")
                aggiungi_parametro(cmm, "@dsorsp", OleDbType.LongVarChar, obj.descrizione_origine_specifica_sian & "")
                aggiungi_parametro(cmm, "@psp", OleDbType.Boolean, obj.prima_spremitura)
                aggiungi_parametro(cmm, "@ef", OleDbType.Boolean, obj.estratto_a_freddo)
                aggiungi_parametro(cmm, "@bio", OleDbType.Boolean, obj.biologico)
                aggiungi_parametro(cmm, "@fkcultivar", OleDbType.Integer, obj.fk_cultivar)
                aggiungi_parametro(cmm, "@fkregistro", OleDbType.Integer, obj.fkregistro)
                aggiungi_parametro(cmm, "@codlottoconf", OleDbType.VarChar, obj.codice_lotto & "")
                aggiungi_parametro(cmm, "@ct", OleDbType.Boolean, obj.conto_terzi)
                aggiungi_parametro(cmm, "@incv", OleDbType.Boolean, obj.in_conversione)
                aggiungi_parametro(cmm, "@artsian", OleDbType.Boolean, obj.sian)
                aggiungi_parametro(cmm, "@pz1", OleDbType.Double, obj.prezzo1)
                aggiungi_parametro(cmm, "@pz2", OleDbType.Double, obj.prezzo2)
                aggiungi_parametro(cmm, "@pz3", OleDbType.Double, obj.prezzo3)
                aggiungi_parametro(cmm, "@pz4", OleDbType.Double, obj.prezzo4)
                aggiungi_parametro(cmm, "@pz5", OleDbType.Double, obj.prezzo5)
                aggiungi_parametro(cmm, "@pz6", OleDbType.Double, obj.prezzo6)
                aggiungi_parametro(cmm, "@pz7", OleDbType.Double, obj.prezzo7)
                aggiungi_parametro(cmm, "@pz8", OleDbType.Double, obj.prezzo8)
                aggiungi_parametro(cmm, "@pz9", OleDbType.Double, obj.prezzo9)
                aggiungi_parametro(cmm, "@iv1", OleDbType.Boolean, obj.ivato_1)
                aggiungi_parametro(cmm, "@iv2", OleDbType.Boolean, obj.ivato_2)
                aggiungi_parametro(cmm, "@iv3", OleDbType.Boolean, obj.ivato_3)
                aggiungi_parametro(cmm, "@iv4", OleDbType.Boolean, obj.ivato_4)
                aggiungi_parametro(cmm, "@iv5", OleDbType.Boolean, obj.ivato_5)
                aggiungi_parametro(cmm, "@iv6", OleDbType.Boolean, obj.ivato_6)
                aggiungi_parametro(cmm, "@iv7", OleDbType.Boolean, obj.ivato_7)
                aggiungi_parametro(cmm, "@iv8", OleDbType.Boolean, obj.ivato_8)
                aggiungi_parametro(cmm, "@iv9", OleDbType.Boolean, obj.ivato_9)
                aggiungi_parametro(cmm, "@dscmr", OleDbType.VarChar, obj.descrizione_cmr & "")
                aggiungi_parametro(cmm, "@nmcl", OleDbType.VarChar, obj.nomeclatura & "")
                aggiungi_parametro(cmm, "@peso", OleDbType.Double, obj.peso)
                aggiungi_parametro(cmm, "@predacqua", OleDbType.Boolean, obj.pred_acqua)
                aggiungi_parametro(cmm, "@preddop", OleDbType.Boolean, obj.pred_dop)
                aggiungi_parametro(cmm, "@predbio", OleDbType.Boolean, obj.pred_bio)
                aggiungi_parametro(cmm, "@pcolore", OleDbType.LongVarChar, obj.colore & "")
                aggiungi_parametro(cmm, "@pscalarino", OleDbType.LongVarChar, obj.scalarino & "")
                aggiungi_parametro(cmm, "@tiplst", OleDbType.VarChar, obj.tipo_listino & "")
                aggiungi_parametro(cmm, "@f2", OleDbType.Boolean, obj.f2)
                aggiungi_parametro(cmm, "@f3", OleDbType.Boolean, obj.f3)
                aggiungi_parametro(cmm, "@f4", OleDbType.Boolean, obj.f4)
                aggiungi_parametro(cmm, "@f5", OleDbType.Boolean, obj.f5)
                ' Must stay the final parameter because @id_prodotto is the final placeholder in
                ' the statement. Moving it earlier would shift every value by one column.
                aggiungi_parametro(cmm, "@id_prodotto", OleDbType.Integer, obj.id_prodotto)
                cmm.CommandText = query
                cmm.Transaction = tran
                ' When no article has this id_prodotto, the UPDATE affects zero rows without
                ' raising an error, and the method still goes on to commit and return True.
                cmm.ExecuteNonQuery()
                cmm.Dispose()
                cmm = Nothing

                'Aggiornamento magazzino'
                query = "UPDATE magazzino SET fk_catsian=@fk_catsian,fk_registro=@fk_registro,fk_cultivar=@fk_cultivar WHERE fk_articolo=@fk_articolo"
                ' Copies the article's SIAN category, register and cultivar onto every magazzino
                ' row with fk_articolo equal to this id, inside the same transaction, so the
                ' article and its stock rows are committed or rolled back together. Zero matching
                ' rows is not an error.
                Dim cmm2 As New OleDbCommand
                cmm2.Connection = cnn
                aggiungi_parametro(cmm2, "@fk_catsian", OleDbType.Integer, obj.fk_categoria_sian)
                aggiungi_parametro(cmm2, "@fk_registro", OleDbType.Integer, obj.fkregistro)
                aggiungi_parametro(cmm2, "@fk_cultivar", OleDbType.Integer, obj.fk_cultivar)
                aggiungi_parametro(cmm2, "@fk_articolo", OleDbType.Integer, obj.id_prodotto)
                cmm2.CommandText = query
                cmm2.Transaction = tran
                cmm2.ExecuteNonQuery()
                cmm2.Dispose()
                cmm2 = Nothing

                ' Commits both UPDATEs together. Clearing tran and cnn afterwards stops the Catch
                ' from rolling back or disposing objects that are already finished.
                tran.Commit()
                tran.Dispose()
                tran = Nothing
                cnn.Close()
                cnn.Dispose()
                cnn = Nothing
                conferma = True
                ' Runs only after the commit and after the connection is closed. If it throws, the
                ' Catch finds tran and cnn already Nothing, so the committed changes stay, yet the
                ' method still shows the error and returns False.
                conferma_aggiornamento()
            Catch ex As Exception
                ' Same guard as in the synchronisation: it rolls back only if the transaction was
                ' started and not yet committed.
                If tran IsNot Nothing Then tran.Rollback()
                If cnn IsNot Nothing Then cnn.Dispose()
                conferma = False
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
            End Try
        End If
        ' True means both statements were committed; False covers a True result from
        ' campi_obbligatori as well as any exception.
        Return conferma
    End Function

End Class
