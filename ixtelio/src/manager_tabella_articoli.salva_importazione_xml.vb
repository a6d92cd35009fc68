' Replaces the stored article data and its lookup tables with the contents of an import, inside a
' single OleDb transaction. The one method empties ten tables and then refills each from its
' matching list. It builds one parameterized command per row and binds the values through
' aggiungi_parametro. Either every delete and insert is committed together or, on an exception,
' the transaction is rolled back and the tables keep their previous rows. The caller gets True
' only after a successful commit; caught failures are shown in a message box and yield False.
Partial Public Class manager_tabella_articoli

    ''' <summary>
    ''' Takes one list per table, in the same order as the deletes and inserts below. A list passed
    ''' as Nothing is skipped when inserting, but its table is still emptied, so that table ends up
    ''' with no rows. An empty list has the same effect, because a loop from 0 to Count - 1 runs
    ''' zero times when Count is 0. The lists are only read.
    ''' </summary>
    Public Function salva_importazione_xml(ByVal obj As List(Of tabella_articoli), _
                                           ByVal objum As List(Of tabella_unita_misura), _
                                           ByVal objaliq As List(Of tabella_aliquote_iva), _
                                           ByVal objcat As List(Of tabella_categorie_sian), _
                                           ByVal objorig As List(Of tabella_origine_sian), _
                                           ByVal objorigspec As List(Of tabella_origine_specifica_sian), _
                                           ByVal objcult As List(Of tabella_cultivar), _
                                           ByVal objregmov As List(Of tabella_registro_movimenti), _
                                           ByVal objtaglie As List(Of tabella_taglie_colori), _
                                           ByVal objscal As List(Of tabella_scalarino)) As Boolean
        ' Starts as False so that any path that does not reach the commit below reports failure;
        ' the function name serves as the result variable.
        salva_importazione_xml = False
        Dim connessione As New Data.OleDb.OleDbConnection
        ' Kept as Nothing until BeginTransaction succeeds, so the Catch can tell whether there is
        ' a transaction to roll back.
        Dim transazione As Data.OleDb.OleDbTransaction = Nothing
        connessione.ConnectionString = stringa_di_connesione
        ' The connection is opened before the Try. An exception from a bad connection string or an
        ' unreachable database is therefore not handled here: it reaches the caller as an
        ' exception, with no message box and no False result.
        connessione.Open()
        Try
            ' Every command below is attached to this transaction, and nothing becomes permanent
            ' until Commit. The deletes and the inserts that refill the tables therefore succeed
            ' or fail as one unit.
            transazione = connessione.BeginTransaction
            Dim comando As New OleDb.OleDbCommand
            comando.Connection = connessione
            ' The ten deletes run first and unconditionally, whatever the lists contain. They have
            ' no WHERE clause, so all existing rows are removed before any import row is written.
            Dim query As String = "DELETE FROM articoli"
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            comando = Nothing
            ' A fresh command is built for each statement instead of only changing CommandText, so
            ' no parameters or settings carry over from one statement to the next.
            comando = New OleDb.OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM unita_misura"
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            comando = Nothing
            comando = New OleDb.OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM aliquote_iva"
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            comando = Nothing
            comando = New OleDb.OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM categorie_sian"
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            comando = Nothing
            comando = New OleDb.OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM origine_sian"
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            comando = Nothing
            comando = New OleDb.OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM origine_specifica_sian"
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            comando = Nothing
            comando = New OleDb.OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM cultivar"
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            comando = Nothing
            comando = New OleDb.OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM registro_movimenti"
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            comando = Nothing
            comando = New OleDb.OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM taglie_colori"
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            comando = Nothing
            comando = New OleDb.OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM scalarino"
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            comando = Nothing
            ' Articles are written first, one row per element of obj. id_prodotto is taken from
            ' the element, so the inserted rows keep the identifiers carried by the import.
            If IsNothing(obj) = False Then
                For ind As Integer = 0 To obj.Count - 1
                    comando = New OleDb.OleDbCommand
                    comando.Connection = connessione
                    ' The column list and the VALUES placeholder list name the same 59 fields in
                    ' the same order; any column added to one must be added at the same position
                    ' in the other.
                    query = "INSERT INTO articoli (id_prodotto,codice,descrizione,fk_categoria,fk_sottocategoria,fk_um,prezzo_acquisto_netto," & _
                            "prezzo_acquisto_ivato,fk_iva,fk_anagrafica,codice_fornitore,scorta_minima,riordino,barcode,annotazioni,blocca_prezzo," & _
                            "prezzo_netto_vendita,fk_idcatsian,dscatsian,fk_idorsian,dsorsian,dsorsp,psp,ef,bio,fkcultivar,fkregistro,codlottoconf,ct,incv,artsian,pz1,pz2,pz3,pz4,pz5,pz6,pz7,pz8,pz9,iv1,iv2,iv3,iv4," & _
                            "iv5,iv6,iv7,iv8,iv9,dscmr,nmcl,peso,predacqua,preddop,predbio,pcolore,pscalarino,tiplst,pathart) VALUES " & _
                            "(@id_prodotto,@codice,@descrizione,@fk_categoria,@fk_sottocategoria,@fk_um,@prezzo_acquisto_netto," & _
                            "@prezzo_acquisto_ivato,@fk_iva,@fk_anagrafica,@codice_fornitore,@scorta_minima,@riordino,@barcode,@annotazioni," & _
                            "@blocca_prezzo,@prezzo_netto_vendita,@fk_idcatsian,@dscatsian,@fk_idorsian,@dsorsian,@dsorsp,@psp,@ef," & _
                            "@bio,@fkcultivar,@fkregistro,@codlottoconf,@ct,@incv,@artsian,@pz1,@pz2,@pz3,@pz4,@pz5,@pz6,@pz7,@pz8,@pz9,@iv1,@iv2," & _
                            "@iv3,@iv4,@iv5,@iv6,@iv7,@iv8,@iv9,@dscmr,@nmcl,@peso,@predacqua,@preddop,@predbio,@pcolore,@pscalarino,@tiplst,@pathart)"
                    ' OleDb binds parameters by position rather than by the @ names. These calls
                    ' must therefore follow the placeholder order of the VALUES list exactly;
                    ' moving one call without changing the SQL the same way shifts every later
                    ' value into the wrong column. Property names differ from column names in
                    ' places, for example fk_idcategoria feeds fk_categoria.
                    aggiungi_parametro(comando, "@id_prodotto", OleDb.OleDbType.Integer, obj(ind).id_prodotto)
                    ' Concatenating with an empty string turns a Nothing text property into an
                    ' empty string, so the VarChar parameter never receives Nothing. For example,
                    ' a codice of Nothing is stored as an empty code, while a codice of "A1" is
                    ' stored unchanged.
                    aggiungi_parametro(comando, "@codice", OleDb.OleDbType.VarChar, obj(ind).codice & "")
                    aggiungi_parametro(comando, "@descrizione", OleDb.OleDbType.VarChar, obj(ind).descrizione & "")
                    aggiungi_parametro(comando, "@fk_categoria", OleDb.OleDbType.Integer, obj(ind).fk_idcategoria)
                    aggiungi_parametro(comando, "@fk_sottocategoria", OleDb.OleDbType.Integer, obj(ind).fk_idsottocategoria)
                    aggiungi_parametro(comando, "@fk_um", OleDb.OleDbType.Integer, obj(ind).fk_idum)
                    ' Prices, stock levels and weight are bound as Double, flags as Boolean and
                    ' keys as Integer. A few long text fields (dsorsp, pcolore, pscalarino,
                    ' pathart) use LongVarChar. Values are passed exactly as the element holds
                    ' them, with no rounding or range checks here.
                    aggiungi_parametro(comando, "@prezzo_acquisto_netto", OleDb.OleDbType.Double, obj(ind).prezzo_acquistonetto)
                    aggiungi_parametro(comando, "@prezzo_acquisto_ivato", OleDb.OleDbType.Double, obj(ind).prezzo_acquistoivato)
                    aggiungi_parametro(comando, "@fk_iva", OleDb.OleDbType.Integer, obj(ind).fk_idiva)
                    aggiungi_parametro(comando, "@fk_anagrafica", OleDb.OleDbType.Integer, obj(ind).fk_idanagrafica)
                    aggiungi_parametro(comando, "@codice_fornitore", OleDb.OleDbType.VarChar, obj(ind).codice_fornitore & "")
                    aggiungi_parametro(comando, "@scorta_minima", OleDb.OleDbType.Double, obj(ind).scorta_minima)
                    aggiungi_parametro(comando, "@riordino", OleDb.OleDbType.Integer, obj(ind).riordino)
                    aggiungi_parametro(comando, "@barcode", OleDb.OleDbType.VarChar, obj(ind).barcode & "")
                    aggiungi_parametro(comando, "@annotazioni", OleDb.OleDbType.VarChar, obj(ind).annotazione & "")
                    aggiungi_parametro(comando, "@blocca_prezzo", OleDb.OleDbType.Boolean, obj(ind).blocca_prezzo)
                    aggiungi_parametro(comando, "@prezzo_netto_vendita", OleDb.OleDbType.Double, obj(ind).prezzo_vendita_netto)
                    aggiungi_parametro(comando, "@fk_idcatsian", OleDb.OleDbType.Integer, obj(ind).fk_categoria_sian)
                    aggiungi_parametro(comando, "@dscatsian", OleDb.OleDbType.VarChar, obj(ind).descrizione_categoria_sian & "")
                    aggiungi_parametro(comando, "@fk_idorsian", OleDb.OleDbType.Integer, obj(ind).fk_origine_sian)
                    aggiungi_parametro(comando, "@dsorsian", OleDb.OleDbType.VarChar, obj(ind).descrizione_origine_sian & "")
                    aggiungi_parametro(comando, "@dsorsp", OleDb.OleDbType.LongVarChar, obj(ind).descrizione_origine_specifica_sian & "")
                    aggiungi_parametro(comando, "@psp", OleDb.OleDbType.Boolean, obj(ind).prima_spremitura)
                    aggiungi_parametro(comando, "@ef", OleDb.OleDbType.Boolean, obj(ind).estratto_a_freddo)
                    aggiungi_parametro(comando, "@bio", OleDb.OleDbType.Boolean, obj(ind).biologico)
                    aggiungi_parametro(comando, "@fkcultivar", OleDb.OleDbType.Integer, obj(ind).fk_cultivar)
                    aggiungi_parametro(comando, "@fkregistro", OleDb.OleDbType.Integer, obj(ind).fkregistro)
                    aggiungi_parametro(comando, "@codlottoconf", OleDb.OleDbType.VarChar, obj(ind).codice_lotto & "")
                    aggiungi_parametro(comando, "@ct", OleDb.OleDbType.Boolean, obj(ind).conto_terzi)
                    aggiungi_parametro(comando, "@incv", OleDb.OleDbType.Boolean, obj(ind).in_conversione)
                    aggiungi_parametro(comando, "@artsian", OleDb.OleDbType.Boolean, obj(ind).sian)
                    ' prezzo1 to prezzo9 map to pz1 to pz9, and ivato_1 to ivato_9 map to iv1 to
                    ' iv9, pairing by the same number. Keep both sequences aligned with the
                    ' placeholders.
                    aggiungi_parametro(comando, "@pz1", OleDb.OleDbType.Double, obj(ind).prezzo1)
                    aggiungi_parametro(comando, "@pz2", OleDb.OleDbType.Double, obj(ind).prezzo2)
                    aggiungi_parametro(comando, "@pz3", OleDb.OleDbType.Double, obj(ind).prezzo3)
                    aggiungi_parametro(comando, "@pz4", OleDb.OleDbType.Double, obj(ind).prezzo4)
                    aggiungi_parametro(comando, "@pz5", OleDb.OleDbType.Double, obj(ind).prezzo5)
                    aggiungi_parametro(comando, "@pz6", OleDb.OleDbType.Double, obj(ind).prezzo6)
                    aggiungi_parametro(comando, "@pz7", OleDb.OleDbType.Double, obj(ind).prezzo7)
                    aggiungi_parametro(comando, "@pz8", OleDb.OleDbType.Double, obj(ind).prezzo8)
                    aggiungi_parametro(comando, "@pz9", OleDb.OleDbType.Double, obj(ind).prezzo9)
                    aggiungi_parametro(comando, "@iv1", OleDb.OleDbType.Boolean, obj(ind).ivato_1)
                    aggiungi_parametro(comando, "@iv2", OleDb.OleDbType.Boolean, obj(ind).ivato_2)
                    aggiungi_parametro(comando, "@iv3", OleDb.OleDbType.Boolean, obj(ind).ivato_3)
                    aggiungi_parametro(comando, "@iv4", OleDb.OleDbType.Boolean, obj(ind).ivato_4)
                    aggiungi_parametro(comando, "@iv5", OleDb.OleDbType.Boolean, obj(ind).ivato_5)
                    aggiungi_parametro(comando, "@iv6", OleDb.OleDbType.Boolean, obj(ind).ivato_6)
                    aggiungi_parametro(comando, "@iv7", OleDb.OleDbType.Boolean, obj(ind).ivato_7)
                    aggiungi_parametro(comando, "@iv8", OleDb.OleDbType.Boolean, obj(ind).ivato_8)
                    aggiungi_parametro(comando, "@iv9", OleDb.OleDbType.Boolean, obj(ind).ivato_9)
                    aggiungi_parametro(comando, "@dscmr", OleDb.OleDbType.VarChar, obj(ind).descrizione_cmr & "")
                    aggiungi_parametro(comando, "@nmcl", OleDb.OleDbType.VarChar, obj(ind).nomeclatura & "")
                    aggiungi_parametro(comando, "@peso", OleDb.OleDbType.Double, obj(ind).peso)
                    aggiungi_parametro(comando, "@predacqua", OleDb.OleDbType.Boolean, obj(ind).pred_acqua)
                    aggiungi_parametro(comando, "@preddop", OleDb.OleDbType.Boolean, obj(ind).pred_dop)
                    aggiungi_parametro(comando, "@predbio", OleDb.OleDbType.Boolean, obj(ind).pred_bio)
                    aggiungi_parametro(comando, "@pcolore", OleDb.OleDbType.LongVarChar, obj(ind).colore & "")
                    aggiungi_parametro(comando, "@pscalarino", OleDb.OleDbType.LongVarChar, obj(ind).scalarino & "")
                    aggiungi_parametro(comando, "@tiplst", OleDb.OleDbType.VarChar, obj(ind).tipo_listino & "")
                    aggiungi_parametro(comando, "@pathart", OleDb.OleDbType.LongVarChar, obj(ind).path_articolo & "")
                    ' The statement runs inside the transaction. A failure on any row jumps to the
                    ' Catch, which discards this row together with all earlier deletes and
                    ' inserts.
                    comando.CommandText = query
                    comando.Transaction = transazione
                    comando.ExecuteNonQuery()
                    comando = Nothing
                Next
            End If
            ' Units of measure keep their id_um from the import, and pred receives the predefinito
            ' flag. The name @pred recurs in the next loop without conflict, because each row gets
            ' a new command with its own parameters.
            If IsNothing(objum) = False Then
                For ind As Integer = 0 To objum.Count - 1
                    comando = New OleDb.OleDbCommand
                    comando.Connection = connessione
                    query = "INSERT INTO unita_misura (id_um,descrizione_um,pred) VALUES (@id_um,@descrizione_um,@pred)"
                    aggiungi_parametro(comando, "@id_um", OleDb.OleDbType.Integer, objum(ind).id_um)
                    aggiungi_parametro(comando, "@descrizione_um", OleDb.OleDbType.VarChar, objum(ind).descrizione_um & "")
                    aggiungi_parametro(comando, "@pred", OleDb.OleDbType.Boolean, objum(ind).predefinito)
                    comando.CommandText = query
                    comando.Transaction = transazione
                    comando.ExecuteNonQuery()
                    comando = Nothing
                Next
            End If
            ' The rate iva is bound as Double, so a value such as 22 or 4.5 is passed as given.
            ' codice_iva, descrizione_iva and reparto become empty strings when Nothing.
            If IsNothing(objaliq) = False Then
                For ind As Integer = 0 To objaliq.Count - 1
                    comando = New OleDb.OleDbCommand
                    comando.Connection = connessione
                    query = "INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto) VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto)"
                    aggiungi_parametro(comando, "@id_iva", OleDb.OleDbType.Integer, objaliq(ind).id_iva)
                    aggiungi_parametro(comando, "@codice_iva", OleDb.OleDbType.VarChar, objaliq(ind).codice_iva & "")
                    aggiungi_parametro(comando, "@iva", OleDb.OleDbType.Double, objaliq(ind).iva)
                    aggiungi_parametro(comando, "@descrizione_iva", OleDb.OleDbType.VarChar, objaliq(ind).descrizione_iva & "")
                    aggiungi_parametro(comando, "@pred", OleDb.OleDbType.Boolean, objaliq(ind).predefinita)
                    aggiungi_parametro(comando, "@reparto", OleDb.OleDbType.VarChar, objaliq(ind).reparto & "")
                    comando.CommandText = query
                    comando.Transaction = transazione
                    comando.ExecuteNonQuery()
                    comando = Nothing
                Next
            End If
            ' Each category row stores its own id and a separate idsian number, both as Integer,
            ' taken from id_categoria and id_sian of the element.
            If IsNothing(objcat) = False Then
                For ind As Integer = 0 To objcat.Count - 1
                    comando = New OleDb.OleDbCommand
                    comando.Connection = connessione
                    query = "INSERT INTO categorie_sian (id,descrizione,idsian) VALUES (@id,@descrizione,@idsian)"
                    aggiungi_parametro(comando, "@id", OleDb.OleDbType.Integer, objcat(ind).id_categoria)
                    aggiungi_parametro(comando, "@descrizione", OleDb.OleDbType.VarChar, objcat(ind).descrizione_categoria & "")
                    aggiungi_parametro(comando, "@idsian", OleDb.OleDbType.Integer, objcat(ind).id_sian)
                    comando.CommandText = query
                    comando.Transaction = transazione
                    comando.ExecuteNonQuery()
                    comando.Dispose()
                    comando = Nothing
                Next
            End If
            ' Origins follow the same shape as categories, plus the Boolean origine_specifica
            ' column, filled from carica_origine_specifica.
            If IsNothing(objorig) = False Then
                For ind As Integer = 0 To objorig.Count - 1
                    comando = New OleDb.OleDbCommand
                    comando.Connection = connessione
                    query = "INSERT INTO origine_sian (id,descrizione,idsian,origine_specifica) VALUES (@id,@descrizione,@idsian,@origine_specifica)"
                    aggiungi_parametro(comando, "@id", OleDb.OleDbType.Integer, objorig(ind).id_origine)
                    aggiungi_parametro(comando, "@descrizione", OleDb.OleDbType.VarChar, objorig(ind).descrizione_origine & "")
                    aggiungi_parametro(comando, "@idsian", OleDb.OleDbType.Integer, objorig(ind).id_sian)
                    aggiungi_parametro(comando, "@origine_specifica", OleDb.OleDbType.Boolean, objorig(ind).carica_origine_specifica)
                    comando.CommandText = query
                    comando.Transaction = transazione
                    comando.ExecuteNonQuery()
                    comando = Nothing
                Next
            End If
            ' Specific origins use the same three-column layout as categories, with the id taken
            ' from id_origine_specifica.
            If IsNothing(objorigspec) = False Then
                For ind As Integer = 0 To objorigspec.Count - 1
                    comando = New OleDb.OleDbCommand
                    comando.Connection = connessione
                    query = "INSERT INTO origine_specifica_sian (id,descrizione,idsian) VALUES (@id,@descrizione,@idsian)"
                    aggiungi_parametro(comando, "@id", OleDb.OleDbType.Integer, objorigspec(ind).id_origine_specifica)
                    aggiungi_parametro(comando, "@descrizione", OleDb.OleDbType.VarChar, objorigspec(ind).descrizione_origine_specifica & "")
                    aggiungi_parametro(comando, "@idsian", OleDb.OleDbType.Integer, objorigspec(ind).id_sian)
                    comando.CommandText = query
                    comando.Transaction = transazione
                    comando.ExecuteNonQuery()
                    comando = Nothing
                Next
            End If
            ' Cultivars carry only their id and description; the id comes from the element, not
            ' from the database.
            If IsNothing(objcult) = False Then
                For ind As Integer = 0 To objcult.Count - 1
                    comando = New OleDb.OleDbCommand
                    comando.Connection = connessione
                    query = "INSERT INTO cultivar (id_cultivar,descrizione_cultivar) VALUES (@id_cultivar,@descrizione_cultivar)"
                    aggiungi_parametro(comando, "@id_cultivar", OleDb.OleDbType.Integer, objcult(ind).id_cultivar)
                    aggiungi_parametro(comando, "@descrizione_cultivar", OleDb.OleDbType.VarChar, objcult(ind).descrizione_cultivar & "")
                    comando.CommandText = query
                    comando.Transaction = transazione
                    comando.ExecuteNonQuery()
                    comando = Nothing
                Next
            End If
            ' The registry's um text goes into usoum. Five flags are written as Booleans:
            ' recipienti to rec, lotto_confezionamento to conf, olive, sansa, and predefinito to
            ' predr.
            If IsNothing(objregmov) = False Then
                For ind As Integer = 0 To objregmov.Count - 1
                    comando = New OleDb.OleDbCommand
                    comando.Connection = connessione
                    query = "INSERT INTO registro_movimenti (id_registro,descrizione_registro,usoum,rec,conf,olive,sansa,predr) VALUES (@id_registro,@descrizione_registro,@usoum,@rec,@conf,@olive,@sansa,@predr)"
                    aggiungi_parametro(comando, "@id_registro", OleDb.OleDbType.Integer, objregmov(ind).id_registro)
                    aggiungi_parametro(comando, "@descrizione_registro", OleDb.OleDbType.VarChar, objregmov(ind).descrizione & "")
                    aggiungi_parametro(comando, "@usoum", OleDb.OleDbType.VarChar, objregmov(ind).um & "")
                    aggiungi_parametro(comando, "@rec", OleDb.OleDbType.Boolean, objregmov(ind).recipienti)
                    aggiungi_parametro(comando, "@conf", OleDb.OleDbType.Boolean, objregmov(ind).lotto_confezionamento)
                    aggiungi_parametro(comando, "@olive", OleDb.OleDbType.Boolean, objregmov(ind).olive)
                    aggiungi_parametro(comando, "@sansa", OleDb.OleDbType.Boolean, objregmov(ind).sansa)
                    aggiungi_parametro(comando, "@predr", OleDb.OleDbType.Boolean, objregmov(ind).predefinito)
                    comando.CommandText = query
                    comando.Transaction = transazione
                    comando.ExecuteNonQuery()
                    comando = Nothing
                Next
            End If
            ' fkart is copied unchanged from fk_articolo; no lookup against the articoli rows
            ' inserted above is made here. Text fields use the same Nothing-to-empty conversion as
            ' elsewhere.
            If IsNothing(objtaglie) = False Then
                For ind As Integer = 0 To objtaglie.Count - 1
                    comando = New OleDb.OleDbCommand
                    comando.Connection = connessione
                    query = "INSERT INTO taglie_colori (fkart,taglia,colore,codbarre) VALUES (@fkart,@taglia,@colore,@codbarre)"
                    aggiungi_parametro(comando, "@fkart", OleDb.OleDbType.Integer, objtaglie(ind).fk_articolo)
                    aggiungi_parametro(comando, "@taglia", OleDb.OleDbType.VarChar, objtaglie(ind).taglia & "")
                    aggiungi_parametro(comando, "@colore", OleDb.OleDbType.VarChar, objtaglie(ind).colore & "")
                    aggiungi_parametro(comando, "@codbarre", OleDb.OleDbType.VarChar, objtaglie(ind).barcode & "")
                    comando.CommandText = query
                    comando.Transaction = transazione
                    comando.ExecuteNonQuery()
                    comando = Nothing
                Next
            End If
            ' Only the description column is written for this table; the element's scalarino text
            ' is bound as LongVarChar, and no identifier from the import is stored.
            If IsNothing(objscal) = False Then
                For ind As Integer = 0 To objscal.Count - 1
                    comando = New OleDb.OleDbCommand
                    comando.Connection = connessione
                    query = "INSERT INTO scalarino (descrizione) VALUES (@descrizione)"
                    aggiungi_parametro(comando, "@descrizione", OleDb.OleDbType.LongVarChar, objscal(ind).scalarino & "")
                    comando.CommandText = query
                    comando.Transaction = transazione
                    comando.ExecuteNonQuery()
                    comando = Nothing
                Next
            End If
            ' Commit is reached only after all ten deletes and every insert have succeeded.
            ' Clearing transazione right after it means the Catch will not try to roll back an
            ' already committed transaction.
            transazione.Commit()
            transazione = Nothing
            connessione.Close()
            connessione = Nothing
            salva_importazione_xml = True
        Catch ex As Exception
            ' A failure during the deletes or inserts shows the exception text in a critical
            ' message box. The caller then receives False rather than the exception itself.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' transazione is still Nothing when BeginTransaction itself failed, and in that case
            ' there is nothing to roll back.
            If IsNothing(transazione) = False Then
                Try
                    ' Rolling back also undoes the deletes, so the tables return to the rows they
                    ' held before the import. An exception from Rollback is swallowed so that the
                    ' connection is still closed and False is returned.
                    transazione.Rollback()
                Catch
                End Try
            End If
            transazione = Nothing
            connessione.Close()
            connessione = Nothing
            salva_importazione_xml = False
        End Try
        ' Returns True only on the commit path and False whenever the Catch ran.
        Return salva_importazione_xml
    End Function

End Class
