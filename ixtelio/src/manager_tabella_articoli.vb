' Saves imported article and SIAN category lists into the articoli and categorie_sian tables
' through OleDb, inside a single transaction. Each article is matched by codice and each category
' by id. Each is first tried as an UPDATE, and an INSERT runs only when that UPDATE touched no
' row. Articles are written before categories, and one commit covers both lists, so either
' everything is stored or, on an exception, everything is rolled back. The query field is
' rewritten for every command and after a call holds the last SQL text that was run.
Imports System.Data.OleDb

Partial Public Class manager_tabella_articoli
    ''' <summary>
    ''' Shared scratch field for the SQL text. It is overwritten before every command, so its value
    ''' only matters between being assigned and the CommandText assignment that follows.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set only by the constructor and read when the save method opens its connection.
    ''' </summary>
    Private stringa_di_connesione As String
    Sub New(ByVal connection_string As String)
        Me.stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Returns True after a successful commit and False when an exception inside the Try was caught
    ''' and the transaction rolled back. With two empty lists, no command runs, an empty transaction
    ''' is committed and the result is True.
    ''' </summary>
    Public Function salva_importazione_cedi(ByVal obj As List(Of tabella_articoli), ByVal objcat As List(Of tabella_categorie_sian)) As Boolean
        ' Stays False unless the commit succeeds, so the Catch path and the success path are the
        ' only places that decide the result.
        Dim flag As Boolean = False
        Dim tr As OleDb.OleDbTransaction = Nothing
        Dim con As New OleDb.OleDbConnection
        con.ConnectionString = stringa_di_connesione
        ' The connection is opened before the Try, so a failure to open it goes straight to the
        ' caller as an exception instead of producing a False result.
        con.Open()
        Try
            ' Every command below is bound to this transaction, so a failure at any article or
            ' category undoes all rows written earlier in the same call, including those from the
            ' article loop.
            tr = con.BeginTransaction
            ' Articles are processed in list order. If two entries share a codice, the later one's
            ' UPDATE finds the row written by the earlier one in this transaction, so the last
            ' entry's values are the ones kept.
            For i = 0 To obj.Count - 1
                ' A fresh command is created per article, so parameters from the previous row
                ' never carry over.
                Dim cmd As New OleDb.OleDbCommand
                cmd.Connection = con
                ' The row is located only by codice, which goes last in the text because its
                ' placeholder comes after all the SET placeholders.
                query = "UPDATE articoli SET descrizione=@descrizione,fk_categoria=@fk_categoria,fk_sottocategoria=@fk_sottocategoria,fk_um=@fk_um," & _
                        "prezzo_acquisto_netto=@prezzo_acquisto_netto,prezzo_acquisto_ivato=@prezzo_acquisto_ivato,fk_iva=@fk_iva,fk_anagrafica=@fk_anagrafica,codice_fornitore=@codice_fornitore," & _
                        "scorta_minima=@scorta_minima,riordino=@riordino,barcode=@barcode,annotazioni=@annotazioni,blocca_prezzo=@blocca_prezzo,prezzo_netto_vendita=@prezzo_netto_vendita," & _
                        "fk_idcatsian=@fk_idcatsian,dscatsian=@dscatsian,fk_idorsian=@fk_idorsian,dsorsian=@dsorsian,dsorsp=@dsorsp,psp=@psp,ef=@ef," & _
                        "bio=@bio,fkcultivar=@fkcultivar,fkregistro=@fkregistro,codlottoconf=@codlottoconf,ct=@ct,incv=@incv,artsian=@artsian,pz1=@pz1,pz2=@pz2,pz3=@pz3,pz4=@pz4,pz5=@pz5," & _
                        "pz6=@pz6,pz7=@pz7,pz8=@pz8,pz9=@pz9,iv1=@iv1,iv2=@iv2,iv3=@iv3,iv4=@iv4,iv5=@iv5,iv6=@iv6,iv7=@iv7,iv8=@iv8,iv9=@iv9,dscmr=@dscmr,nmcl=@nmcl,peso=@peso," & _
                        "predacqua=@predacqua,preddop=@preddop,predbio=@predbio,pcolore=@pcolore,pscalarino=@pscalarino,tiplst=@tiplst WHERE codice=@codice"
                ' The parameter calls follow the exact order of the placeholders in the query
                ' text. OleDb binds parameters by position rather than by name, so adding,
                ' removing or reordering a column must be mirrored here. Appending "" turns a
                ' Nothing string into an empty string, so the text columns receive "" rather than
                ' a null.
                aggiungi_parametro(cmd, "@descrizione", OleDbType.VarChar, obj(i).descrizione & "")
                aggiungi_parametro(cmd, "@fk_categoria", OleDbType.Integer, obj(i).fk_idcategoria)
                aggiungi_parametro(cmd, "@fk_sottocategoria", OleDbType.Integer, obj(i).fk_idsottocategoria)
                aggiungi_parametro(cmd, "@fk_um", OleDbType.Integer, obj(i).fk_idum)
                aggiungi_parametro(cmd, "@prezzo_acquisto_netto", OleDbType.Double, obj(i).prezzo_acquistonetto)
                aggiungi_parametro(cmd, "@prezzo_acquisto_ivato", OleDbType.Double, obj(i).prezzo_acquistoivato)
                aggiungi_parametro(cmd, "@fk_iva", OleDbType.Integer, obj(i).fk_idiva)
                aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, obj(i).fk_idanagrafica)
                aggiungi_parametro(cmd, "@codice_fornitore", OleDbType.VarChar, obj(i).codice_fornitore & "")
                aggiungi_parametro(cmd, "@scorta_minima", OleDbType.Double, obj(i).scorta_minima)
                aggiungi_parametro(cmd, "@riordino", OleDbType.Integer, obj(i).riordino)
                aggiungi_parametro(cmd, "@barcode", OleDbType.VarChar, obj(i).barcode & "")
                aggiungi_parametro(cmd, "@annotazioni", OleDbType.VarChar, obj(i).annotazione & "")
                aggiungi_parametro(cmd, "@blocca_prezzo", OleDbType.Boolean, obj(i).blocca_prezzo)
                aggiungi_parametro(cmd, "@prezzo_netto_vendita", OleDbType.Double, obj(i).prezzo_vendita_netto)
                aggiungi_parametro(cmd, "@fk_idcatsian", OleDbType.Integer, obj(i).fk_categoria_sian)
                aggiungi_parametro(cmd, "@dscatsian", OleDbType.VarChar, obj(i).descrizione_categoria_sian & "")
                aggiungi_parametro(cmd, "@fk_idorsian", OleDbType.Integer, obj(i).fk_origine_sian)
                aggiungi_parametro(cmd, "@dsorsian", OleDbType.VarChar, obj(i).descrizione_origine_sian & "")
                aggiungi_parametro(cmd, "@dsorsp", OleDbType.LongVarChar, obj(i).descrizione_origine_specifica_sian & "")
                aggiungi_parametro(cmd, "@psp", OleDbType.Boolean, obj(i).prima_spremitura)
                aggiungi_parametro(cmd, "@ef", OleDbType.Boolean, obj(i).estratto_a_freddo)
                aggiungi_parametro(cmd, "@bio", OleDbType.Boolean, obj(i).biologico)
                aggiungi_parametro(cmd, "@fkcultivar", OleDbType.Integer, obj(i).fk_cultivar)
                aggiungi_parametro(cmd, "@fkregistro", OleDbType.Integer, obj(i).fkregistro)
                aggiungi_parametro(cmd, "@codlottoconf", OleDbType.VarChar, obj(i).codice_lotto & "")
                aggiungi_parametro(cmd, "@ct", OleDbType.Boolean, obj(i).conto_terzi)
                aggiungi_parametro(cmd, "@incv", OleDbType.Boolean, obj(i).in_conversione)
                aggiungi_parametro(cmd, "@artsian", OleDbType.Boolean, obj(i).sian)
                aggiungi_parametro(cmd, "@pz1", OleDbType.Double, obj(i).prezzo1)
                aggiungi_parametro(cmd, "@pz2", OleDbType.Double, obj(i).prezzo2)
                aggiungi_parametro(cmd, "@pz3", OleDbType.Double, obj(i).prezzo3)
                aggiungi_parametro(cmd, "@pz4", OleDbType.Double, obj(i).prezzo4)
                aggiungi_parametro(cmd, "@pz5", OleDbType.Double, obj(i).prezzo5)
                aggiungi_parametro(cmd, "@pz6", OleDbType.Double, obj(i).prezzo6)
                aggiungi_parametro(cmd, "@pz7", OleDbType.Double, obj(i).prezzo7)
                aggiungi_parametro(cmd, "@pz8", OleDbType.Double, obj(i).prezzo8)
                aggiungi_parametro(cmd, "@pz9", OleDbType.Double, obj(i).prezzo9)
                aggiungi_parametro(cmd, "@iv1", OleDbType.Boolean, obj(i).ivato_1)
                aggiungi_parametro(cmd, "@iv2", OleDbType.Boolean, obj(i).ivato_2)
                aggiungi_parametro(cmd, "@iv3", OleDbType.Boolean, obj(i).ivato_3)
                aggiungi_parametro(cmd, "@iv4", OleDbType.Boolean, obj(i).ivato_4)
                aggiungi_parametro(cmd, "@iv5", OleDbType.Boolean, obj(i).ivato_5)
                aggiungi_parametro(cmd, "@iv6", OleDbType.Boolean, obj(i).ivato_6)
                aggiungi_parametro(cmd, "@iv7", OleDbType.Boolean, obj(i).ivato_7)
                aggiungi_parametro(cmd, "@iv8", OleDbType.Boolean, obj(i).ivato_8)
                aggiungi_parametro(cmd, "@iv9", OleDbType.Boolean, obj(i).ivato_9)
                aggiungi_parametro(cmd, "@dscmr", OleDbType.VarChar, obj(i).descrizione_cmr & "")
                aggiungi_parametro(cmd, "@nmcl", OleDbType.VarChar, obj(i).nomeclatura & "")
                aggiungi_parametro(cmd, "@peso", OleDbType.Double, obj(i).peso)
                aggiungi_parametro(cmd, "@predacqua", OleDbType.Boolean, obj(i).pred_acqua)
                aggiungi_parametro(cmd, "@preddop", OleDbType.Boolean, obj(i).pred_dop)
                aggiungi_parametro(cmd, "@predbio", OleDbType.Boolean, obj(i).pred_bio)
                aggiungi_parametro(cmd, "@pcolore", OleDbType.LongVarChar, obj(i).colore & "")
                aggiungi_parametro(cmd, "@pscalarino", OleDbType.LongVarChar, obj(i).scalarino & "")
                aggiungi_parametro(cmd, "@tiplst", OleDbType.VarChar, obj(i).tipo_listino & "")
                ' Added last to match WHERE codice=@codice at the end of the UPDATE text. Moving
                ' it would shift every value by one position.
                aggiungi_parametro(cmd, "@codice", OleDbType.VarChar, obj(i).codice & "")
                cmd.CommandText = query
                ' A command run on a connection with a pending transaction must carry that
                ' transaction, otherwise OleDb refuses to execute it.
                cmd.Transaction = tr
                ' The number of affected rows decides the path. For example, an existing codice
                ' "A1" gives 1 and the article is only updated, while an absent codice "B2" gives
                ' 0 and falls through to the INSERT.
                Dim i1 As Integer = cmd.ExecuteNonQuery
                cmd.Dispose()
                cmd = Nothing
                ' Zero means no row carries this codice yet, so the same values are written as a
                ' new row.
                If i1 = 0 Then
                    cmd = New OleDb.OleDbCommand
                    cmd.Connection = con
                    ' Same columns as the UPDATE plus id_prodotto and codice, which lead the
                    ' column list. The placeholder order in VALUES matches the column order.
                    query = "INSERT INTO articoli (id_prodotto,codice,descrizione,fk_categoria,fk_sottocategoria,fk_um," & _
                        "prezzo_acquisto_netto,prezzo_acquisto_ivato,fk_iva,fk_anagrafica,codice_fornitore,scorta_minima,riordino,barcode,annotazioni,blocca_prezzo,prezzo_netto_vendita," & _
                        "fk_idcatsian,dscatsian,fk_idorsian,dsorsian,dsorsp,psp,ef," & _
                        "bio,fkcultivar,fkregistro,codlottoconf,ct,incv,artsian,pz1,pz2,pz3,pz4,pz5," & _
                        "pz6,pz7,pz8,pz9,iv1,iv2,iv3,iv4,iv5,iv6,iv7,iv8,iv9,dscmr,nmcl,peso," & _
                        "predacqua,preddop,predbio,pcolore,pscalarino,tiplst) VALUES (@id_prodotto,@codice,@descrizione,@fk_categoria,@fk_sottocategoria,@fk_um," & _
                        "@prezzo_acquisto_netto,@prezzo_acquisto_ivato,@fk_iva,@fk_anagrafica,@codice_fornitore,@scorta_minima,@riordino,@barcode,@annotazioni,@blocca_prezzo,@prezzo_netto_vendita," & _
                        "@fk_idcatsian,@dscatsian,@fk_idorsian,@dsorsian,@dsorsp,@psp,@ef," & _
                        "@bio,@fkcultivar,@fkregistro,@codlottoconf,@ct,@incv,@artsian,@pz1,@pz2,@pz3,@pz4,@pz5,@pz6,@pz7,@pz8,@pz9," & _
                        "@iv1,@iv2,@iv3,@iv4,@iv5,@iv6,@iv7,@iv8,@iv9,@dscmr,@nmcl,@peso," & _
                        "@predacqua,@preddop,@predbio,@pcolore,@pscalarino,@tiplst)"
                    ' The result of contatore_record() becomes id_prodotto, so only newly inserted
                    ' rows get a value from it and updated rows keep their existing id_prodotto.
                    aggiungi_parametro(cmd, "@id_prodotto", OleDbType.Integer, contatore_record())
                    ' Follows @id_prodotto to match the second placeholder in VALUES. Unlike the
                    ' UPDATE, codice here sits near the front of the parameter list.
                    aggiungi_parametro(cmd, "@codice", OleDbType.VarChar, obj(i).codice & "")
                    aggiungi_parametro(cmd, "@descrizione", OleDbType.VarChar, obj(i).descrizione & "")
                    aggiungi_parametro(cmd, "@fk_categoria", OleDbType.Integer, obj(i).fk_idcategoria)
                    aggiungi_parametro(cmd, "@fk_sottocategoria", OleDbType.Integer, obj(i).fk_idsottocategoria)
                    aggiungi_parametro(cmd, "@fk_um", OleDbType.Integer, obj(i).fk_idum)
                    aggiungi_parametro(cmd, "@prezzo_acquisto_netto", OleDbType.Double, obj(i).prezzo_acquistonetto)
                    aggiungi_parametro(cmd, "@prezzo_acquisto_ivato", OleDbType.Double, obj(i).prezzo_acquistoivato)
                    aggiungi_parametro(cmd, "@fk_iva", OleDbType.Integer, obj(i).fk_idiva)
                    aggiungi_parametro(cmd, "@fk_anagrafica", OleDbType.Integer, obj(i).fk_idanagrafica)
                    aggiungi_parametro(cmd, "@codice_fornitore", OleDbType.VarChar, obj(i).codice_fornitore & "")
                    aggiungi_parametro(cmd, "@scorta_minima", OleDbType.Double, obj(i).scorta_minima)
                    aggiungi_parametro(cmd, "@riordino", OleDbType.Integer, obj(i).riordino)
                    aggiungi_parametro(cmd, "@barcode", OleDbType.VarChar, obj(i).barcode & "")
                    aggiungi_parametro(cmd, "@annotazioni", OleDbType.VarChar, obj(i).annotazione & "")
                    aggiungi_parametro(cmd, "@blocca_prezzo", OleDbType.Boolean, obj(i).blocca_prezzo)
                    aggiungi_parametro(cmd, "@prezzo_netto_vendita", OleDbType.Double, obj(i).prezzo_vendita_netto)
                    aggiungi_parametro(cmd, "@fk_idcatsian", OleDbType.Integer, obj(i).fk_categoria_sian)
                    aggiungi_parametro(cmd, "@dscatsian", OleDbType.VarChar, obj(i).descrizione_categoria_sian & "")
                    aggiungi_parametro(cmd, "@fk_idorsian", OleDbType.Integer, obj(i).fk_origine_sian)
                    aggiungi_parametro(cmd, "@dsorsian", OleDbType.VarChar, obj(i).descrizione_origine_sian & "")
                    aggiungi_parametro(cmd, "@dsorsp", OleDbType.LongVarChar, obj(i).descrizione_origine_specifica_sian & "")
                    aggiungi_parametro(cmd, "@psp", OleDbType.Boolean, obj(i).prima_spremitura)
                    aggiungi_parametro(cmd, "@ef", OleDbType.Boolean, obj(i).estratto_a_freddo)
                    aggiungi_parametro(cmd, "@bio", OleDbType.Boolean, obj(i).biologico)
                    aggiungi_parametro(cmd, "@fkcultivar", OleDbType.Integer, obj(i).fk_cultivar)
                    aggiungi_parametro(cmd, "@fkregistro", OleDbType.Integer, obj(i).fkregistro)
                    aggiungi_parametro(cmd, "@codlottoconf", OleDbType.VarChar, obj(i).codice_lotto & "")
                    aggiungi_parametro(cmd, "@ct", OleDbType.Boolean, obj(i).conto_terzi)
                    aggiungi_parametro(cmd, "@incv", OleDbType.Boolean, obj(i).in_conversione)
                    aggiungi_parametro(cmd, "@artsian", OleDbType.Boolean, obj(i).sian)
                    aggiungi_parametro(cmd, "@pz1", OleDbType.Double, obj(i).prezzo1)
                    aggiungi_parametro(cmd, "@pz2", OleDbType.Double, obj(i).prezzo2)
                    aggiungi_parametro(cmd, "@pz3", OleDbType.Double, obj(i).prezzo3)
                    aggiungi_parametro(cmd, "@pz4", OleDbType.Double, obj(i).prezzo4)
                    aggiungi_parametro(cmd, "@pz5", OleDbType.Double, obj(i).prezzo5)
                    aggiungi_parametro(cmd, "@pz6", OleDbType.Double, obj(i).prezzo6)
                    aggiungi_parametro(cmd, "@pz7", OleDbType.Double, obj(i).prezzo7)
                    aggiungi_parametro(cmd, "@pz8", OleDbType.Double, obj(i).prezzo8)
                    aggiungi_parametro(cmd, "@pz9", OleDbType.Double, obj(i).prezzo9)
                    aggiungi_parametro(cmd, "@iv1", OleDbType.Boolean, obj(i).ivato_1)
                    aggiungi_parametro(cmd, "@iv2", OleDbType.Boolean, obj(i).ivato_2)
                    aggiungi_parametro(cmd, "@iv3", OleDbType.Boolean, obj(i).ivato_3)
                    aggiungi_parametro(cmd, "@iv4", OleDbType.Boolean, obj(i).ivato_4)
                    aggiungi_parametro(cmd, "@iv5", OleDbType.Boolean, obj(i).ivato_5)
                    aggiungi_parametro(cmd, "@iv6", OleDbType.Boolean, obj(i).ivato_6)
                    aggiungi_parametro(cmd, "@iv7", OleDbType.Boolean, obj(i).ivato_7)
                    aggiungi_parametro(cmd, "@iv8", OleDbType.Boolean, obj(i).ivato_8)
                    aggiungi_parametro(cmd, "@iv9", OleDbType.Boolean, obj(i).ivato_9)
                    aggiungi_parametro(cmd, "@dscmr", OleDbType.VarChar, obj(i).descrizione_cmr & "")
                    aggiungi_parametro(cmd, "@nmcl", OleDbType.VarChar, obj(i).nomeclatura & "")
                    aggiungi_parametro(cmd, "@peso", OleDbType.Double, obj(i).peso)
                    aggiungi_parametro(cmd, "@predacqua", OleDbType.Boolean, obj(i).pred_acqua)
                    aggiungi_parametro(cmd, "@preddop", OleDbType.Boolean, obj(i).pred_dop)
                    aggiungi_parametro(cmd, "@predbio", OleDbType.Boolean, obj(i).pred_bio)
                    aggiungi_parametro(cmd, "@pcolore", OleDbType.LongVarChar, obj(i).colore & "")
                    aggiungi_parametro(cmd, "@pscalarino", OleDbType.LongVarChar, obj(i).scalarino & "")
                    aggiungi_parametro(cmd, "@tiplst", OleDbType.VarChar, obj(i).tipo_listino & "")
                    cmd.CommandText = query
                    ' Attached to the same transaction for the same reason as the UPDATE, so a
                    ' failed INSERT also rolls back every earlier row.
                    cmd.Transaction = tr
                    ' The affected-row count is not checked here, so any error surfaces only as an
                    ' exception that is handled by the Catch.
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                    cmd = Nothing
                End If
            Next
            ' Runs only after every article has been saved, and uses the same upsert pattern keyed
            ' on id_categoria.
            For i = 0 To objcat.Count - 1
                Dim cmd As New OleDb.OleDbCommand
                cmd.Connection = con
                ' The parameter order below is @descrizione, @idsian and then @id, which mirrors
                ' the SET list followed by the WHERE clause.
                query = "UPDATE categorie_sian SET descrizione=@descrizione,idsian=@idsian WHERE id=@id"
                aggiungi_parametro(cmd, "@descrizione", OleDbType.VarChar, objcat(i).descrizione_categoria & "")
                aggiungi_parametro(cmd, "@idsian", OleDbType.Integer, objcat(i).id_sian)
                ' id_categoria serves both as the lookup key here and as the explicit id when a
                ' new row is inserted below.
                aggiungi_parametro(cmd, "@id", OleDbType.Integer, objcat(i).id_categoria)
                cmd.CommandText = query
                cmd.Transaction = tr
                Dim i1 As Integer = cmd.ExecuteNonQuery
                cmd.Dispose()
                cmd = Nothing
                ' With zero rows updated, the category is inserted with its own id taken from the
                ' list, not with a generated one.
                If i1 = 0 Then
                    cmd = New OleDb.OleDbCommand
                    cmd.Connection = con
                    ' The VALUES order is id, descrizione, idsian, and the three parameter calls
                    ' below follow it.
                    query = "INSERT INTO categorie_sian (id,descrizione,idsian) VALUES (@id,@descrizione,@idsian)"
                    aggiungi_parametro(cmd, "@id", OleDbType.Integer, objcat(i).id_categoria)
                    aggiungi_parametro(cmd, "@descrizione", OleDbType.VarChar, objcat(i).descrizione_categoria & "")
                    aggiungi_parametro(cmd, "@idsian", OleDbType.Integer, objcat(i).id_sian)
                    cmd.CommandText = query
                    cmd.Transaction = tr
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                    cmd = Nothing
                End If
            Next
            ' The single commit point for both loops. Nothing written above becomes permanent
            ' before this line.
            tr.Commit()
            tr = Nothing
            con.Close()
            con = Nothing
            ' Reached only after the commit and the close, so True means both lists were fully
            ' stored.
            flag = True
        Catch ex As Exception
            ' Any exception from either loop or from the commit is shown to the user in a critical
            ' message box with a fixed caption, and the method then continues with cleanup instead
            ' of rethrowing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' Rolls back every UPDATE and INSERT from both lists, so the tables are left as they
            ' were before the call.
            tr.Rollback()
            tr = Nothing
            con.Close()
            con = Nothing
            flag = False
        End Try
        ' The caller gets only the Boolean result, and the exception details reach the user
        ' through the message box alone.
        Return flag
    End Function
End Class
