' Reads stock balances from the magazzino table and creates and fills the articoli table through
' OleDb, each method opening its own connection from stringa_di_connesione and closing it before
' it returns. dettagli_giacenza_al sums loads minus unloads for one article, warehouse and year up
' to a cutoff time and hands the figure back inside a tabella_articoli object. inserimento_record
' first runs campi_obbligatori, then checks the id with verifica_id and inserts one row inside a
' transaction. All three database methods build their SQL in the shared query field, so each call
' overwrites whatever the previous one left there. Failures become Nothing or False instead of
' exceptions, with a message box except in crea_tabella.
Partial Public Class manager_tabella_articoli

    ''' <summary>
    ''' Data odierna e giacenza rispetto alla data
    ''' </summary>
    ''' <param name="data_op">Data odierna</param>
    ''' <param name="annata">Anno riferimento di magazzino</param>
    Public Function dettagli_giacenza_al(ByVal data_op As Date, _
                                         ByVal id_art As Integer, _
                                         ByVal id_mag As Integer, _
                                         ByVal annata As String, _
                                         ByVal aggiorna As Boolean) As tabella_articoli
        ' Stays Nothing only when the Catch block runs; the normal path always returns an object,
        ' even when there are no movements.
        Dim risultato As tabella_articoli = Nothing


        Dim comando As OleDb.OleDbCommand = Nothing
        Dim connessione As OleDb.OleDbConnection = Nothing
        Dim ADR As OleDb.OleDbDataReader = Nothing
        Try

            ' Net stock is total loads minus total unloads for the filtered rows, e.g. carico rows
            ' 10 and 5 with a scarico row of 3 give GIAC = 12.
            query = "SELECT fk_articolo,SUM(carico)-SUM(scarico) AS GIAC FROM " & _
                    " magazzino WHERE fk_articolo=@fk_articolo AND fk_magazzino=@fk_magazzino AND annata=@annata"
            ' With aggiorna False the cutoff is inclusive (<=), so movements stamped exactly at
            ' data_op count; with aggiorna True they are left out (<).
            If Not aggiorna Then
                ' The date is written as a Jet/Access literal between # signs in month/day/year
                ' order, and the format keeps only hours and minutes, so seconds in data_op are
                ' dropped from the cutoff.
                query = query & " AND data_operazione<=#" & data_op.ToString("MM/dd/yyyy HH:mm") & "#"
            Else
                query = query & " AND data_operazione<#" & data_op.ToString("MM/dd/yyyy HH:mm") & "#"
            End If
            query = query & " GROUP BY fk_articolo"
            ' Rows whose loads and unloads cancel out are removed here, so a zero balance and an
            ' article with no movements both reach the Else branch below.
            query = query & " HAVING SUM(carico)-SUM(scarico) <> 0"
            ' A new connection is opened on every call and closed before returning, so nothing is
            ' held between calls.
            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            comando = New OleDb.OleDbCommand
            ' OleDb binds parameters by position, not by name, so these three calls must stay in
            ' the same order as fk_articolo, fk_magazzino and annata appear in the WHERE clause.
            aggiungi_parametro(comando, "@fk_articolo", OleDb.OleDbType.Integer, id_art)
            aggiungi_parametro(comando, "@fk_magazzino", OleDb.OleDbType.Integer, id_mag)
            ' Concatenating with an empty string turns a Nothing year into an empty string, so the
            ' parameter always gets a string value.
            aggiungi_parametro(comando, "@annata", OleDb.OleDbType.VarChar, annata & "")
            comando.Connection = connessione
            comando.CommandText = query

            ADR = comando.ExecuteReader()
            Dim RS As New tabella_articoli

            ' At most one row can come back, because the WHERE clause fixes a single article and
            ' the grouping is on that article.
            If ADR.HasRows = True Then
                ADR.Read()
                With RS
                    ' GIAC is read from the first and only row and stored as the object's
                    ' giacenza.
                    .giacenza = ADR("GIAC")
                End With
                risultato = RS
                RS = Nothing
            Else
                ' No row means either no movements before the cutoff or a net balance of zero;
                ' both are reported as giacenza 0.
                RS.giacenza = 0
                risultato = RS
                RS = Nothing
            End If

            ADR.Close()
            ADR = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            ' On any error the reader, command and connection are released if they were created,
            ' the message is shown and the method returns Nothing, so callers must tell Nothing
            ' apart from a result with giacenza 0.
            If ADR IsNot Nothing Then ADR.Close()
            If comando IsNot Nothing Then comando.Dispose()
            If connessione IsNot Nothing Then connessione.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            risultato = Nothing
        End Try
        Return risultato
    End Function

    ''' <summary>
    ''' Returns True when a required field is missing, so True means the record is invalid and must
    ''' not be saved.
    ''' </summary>
    Private Function campi_obbligatori(obj As tabella_articoli) As Boolean
        Dim risultato As Boolean = False
        ' Checks run in a fixed order (id, description, VAT code) and stop at the first failure,
        ' so the user sees only one message per call.
        If obj.id_prodotto = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            risultato = True
            Return risultato
        End If
        ' In Visual Basic a Nothing string compares equal to an empty string, so an unset
        ' description also fails this check.
        If obj.descrizione = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            risultato = True
            Return risultato
        End If
        If obj.fk_idiva = 0 Then
            risultato = True
            MsgBox("Campo codice iva obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            Return risultato
        End If

        Return risultato
    End Function

    ''' <summary>
    ''' Creates the articoli table with id_prodotto as primary key and returns True only if the
    ''' CREATE TABLE statement ran without error.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim risultato As Boolean = False
        Dim connessione As OleDb.OleDbConnection = Nothing
        Try
            ' Column types use Jet/Access DDL: YESNO for flags, MEMO for long text, DOUBLE for
            ' prices and quantities.
            query = "CREATE TABLE articoli (id_prodotto INTEGER PRIMARY KEY," & _
                    "codice VARCHAR(50),descrizione VARCHAR(250)," & _
                    "fk_categoria INTEGER,fk_sottocategoria INTEGER,fk_um INTEGER," & _
                    "prezzo_acquisto_netto DOUBLE,prezzo_acquisto_ivato DOUBLE," & _
                    "fk_iva INTEGER,fk_anagrafica INTEGER,codice_fornitore VARCHAR(50)," & _
                    "scorta_minima DOUBLE," & _
                    "riordino INTEGER," & _
                    "barcode VARCHAR(50)," & _
                    "annotazioni VARCHAR(250)," & _
                    "blocca_prezzo YESNO," & _
                    "prezzo_netto_vendita DOUBLE," & _
                    "fk_idcatsian INTEGER," & _
                    "dscatsian VARCHAR(50)," & _
                    "fk_idorsian INTEGER," & _
                    "dsorsian VARCHAR(50)," & _
                    "dsorsp MEMO," & _
                    "psp YESNO," & _
                    "ef YESNO," & _
                    "bio YESNO," & _
                    "fkcultivar INTEGER," & _
                    "fkregistro INTEGER," & _
                    "codlottoconf VARCHAR(50)," & _
                    "ct YESNO," & _
                    "incv YESNO," & _
                    "artsian YESNO," & _
                    "pz1 DOUBLE ," & _
                    "pz2 DOUBLE ," & _
                    "pz3 DOUBLE ," & _
                    "pz4 DOUBLE ," & _
                    "pz5 DOUBLE ," & _
                    "pz6 DOUBLE ," & _
                    "pz7 DOUBLE ," & _
                    "pz8 DOUBLE ," & _
                    "pz9 DOUBLE ," & _
                    "iv1 YESNO ," & _
                    "iv2 YESNO ," & _
                    "iv3 YESNO ," & _
                    "iv4 YESNO ," & _
                    "iv5 YESNO ," & _
                    "iv6 YESNO ," & _
                    "iv7 YESNO ," & _
                    "iv8 YESNO ," & _
                    "iv9 YESNO ," & _
                    "dscmr VARCHAR(50)," & _
                    "nmcl VARCHAR(50)," & _
                    "ordini YESNO," & _
                    "peso DOUBLE," & _
                    "gczcash DOUBLE)"

            connessione = New OleDb.OleDbConnection

            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            ' The command is built directly with the query and the open connection, so no
            ' transaction or parameters are involved.
            Dim comando As New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
            risultato = True
        Catch ex As Exception
            ' Any failure, such as the table already existing, is swallowed here: the connection
            ' is closed and False is returned without a message.
            If connessione IsNot Nothing Then connessione.Close()
            risultato = False
        End Try
        Return risultato
    End Function

    ''' <summary>
    ''' Inserts one article and returns True only after the transaction commits; validation
    ''' failures, a -1 id, a duplicate id or a database error all return False after a message.
    ''' </summary>
    Public Function inserimento_record(obj As tabella_articoli) As Boolean
        Dim risultato As Boolean = False

        ' Validation runs before any connection is opened, so an invalid record costs no database
        ' work.
        If campi_obbligatori(obj) = True Then
            risultato = False
            Return risultato
        End If

        ' An id of -1 is rejected with a counter error; an id of 0 was already stopped by
        ' campi_obbligatori.
        If obj.id_prodotto = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            risultato = False
        Else
            Dim transazione As OleDb.OleDbTransaction = Nothing
            Dim comando As OleDb.OleDbCommand = Nothing
            Dim connessione As OleDb.OleDbConnection = Nothing
            Try
                connessione = New OleDb.OleDbConnection
                connessione.ConnectionString = stringa_di_connesione
                connessione.Open()


                ' The transaction is started before the duplicate check so that verifica_id and
                ' the INSERT run on the same connection and transaction.
                transazione = connessione.BeginTransaction
                comando = New OleDb.OleDbCommand
                comando.Connection = connessione

                ' Each column in this list has a placeholder in the same position in VALUES;
                ' adding or moving a column means changing both lists and the matching
                ' aggiungi_parametro call.
                query = "INSERT INTO articoli (" & _
                        "id_prodotto," & _
                        "codice," & _
                        "descrizione," & _
                        "fk_categoria," & _
                        "fk_sottocategoria," & _
                        "fk_um," & _
                        "prezzo_acquisto_netto," & _
                        "prezzo_acquisto_ivato," & _
                        "fk_iva," & _
                        "fk_anagrafica," & _
                        "codice_fornitore," & _
                        "scorta_minima," & _
                        "riordino," & _
                        "barcode," & _
                        "annotazioni," & _
                        "blocca_prezzo," & _
                        "prezzo_netto_vendita," & _
                        "fk_idcatsian," & _
                        "dscatsian," & _
                        "fk_idorsian," & _
                        "dsorsian," & _
                        "dsorsp," & _
                        "psp," & _
                        "ef," & _
                        "bio," & _
                        "fkcultivar," & _
                        "fkregistro," & _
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
                        "predacqua," & _
                        "preddop," & _
                        "predbio," & _
                        "pcolore," & _
                        "pscalarino," & _
                        "tiplst," & _
                        "f2," & _
                        "f3," & _
                        "f4," & _
                        "f5" & _
                        ") VALUES (@id_prodotto,@codice,@descrizione,@fk_categoria,@fk_sottocategoria,@fk_um," & _
                        "@prezzo_acquisto_netto,@prezzo_acquisto_ivato,@fk_iva,@fk_anagrafica,@codice_fornitore," & _
                        "@scorta_minima,@riordino,@barcode,@annotazioni,@blocca_prezzo,@prezzo_netto_vendita,@fk_idcatsian," & _
                        "@dscatsian,@fk_idorsian,@dsorsian,@dsorsp,@psp,@ef,@bio,@fkcultivar,@fkregistro,@codlottoconf," & _
                        "@ct,@incv,@artsian,@pz1,@pz2,@pz3,@pz4,@pz5,@pz6,@pz7,@pz8,@pz9,@iv1,@iv2,@iv3,@iv4,@iv5,@iv6," & _
                        "@iv7,@iv8,@iv9,@dscmr,@nmcl,@peso,@predacqua,@preddop,@predbio,@pcolore,@pscalarino,@tiplst,@f2,@f3,@f4,@f5)"

                ' verifica_id receives the open connection and transaction; when it returns False
                ' the id is treated as already used, the message is shown and the method returns
                ' False before the INSERT runs.
                If verifica_id("articoli", "id_prodotto", "", obj.id_prodotto, 0, connessione, transazione) = False Then
                    MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                    transazione = Nothing
                    connessione.Close()
                    connessione = Nothing
                    Return False
                End If

                ' These calls must follow the exact order of the VALUES placeholders because OleDb
                ' matches parameters by position; several property names differ from their
                ' columns, e.g. fk_idcategoria feeds fk_categoria and annotazione feeds
                ' annotazioni.
                aggiungi_parametro(comando, "@id_prodotto", OleDb.OleDbType.Integer, obj.id_prodotto)
                aggiungi_parametro(comando, "@codice", OleDb.OleDbType.VarChar, obj.codice & "")
                aggiungi_parametro(comando, "@descrizione", OleDb.OleDbType.VarChar, obj.descrizione & "")
                aggiungi_parametro(comando, "@fk_categoria", OleDb.OleDbType.Integer, obj.fk_idcategoria)
                aggiungi_parametro(comando, "@fk_sottocategoria", OleDb.OleDbType.Integer, obj.fk_idsottocategoria)
                aggiungi_parametro(comando, "@fk_um", OleDb.OleDbType.Integer, obj.fk_idum)
                aggiungi_parametro(comando, "@prezzo_acquisto_netto", OleDb.OleDbType.Double, obj.prezzo_acquistonetto)
                aggiungi_parametro(comando, "@prezzo_acquisto_ivato", OleDb.OleDbType.Double, obj.prezzo_acquistoivato)
                aggiungi_parametro(comando, "@fk_iva", OleDb.OleDbType.Integer, obj.fk_idiva)
                aggiungi_parametro(comando, "@fk_anagrafica", OleDb.OleDbType.Integer, obj.fk_idanagrafica)
                aggiungi_parametro(comando, "@codice_fornitore", OleDb.OleDbType.VarChar, obj.codice_fornitore & "")

                aggiungi_parametro(comando, "@scorta_minima", OleDb.OleDbType.Double, obj.scorta_minima)
                aggiungi_parametro(comando, "@riordino", OleDb.OleDbType.Integer, obj.riordino)
                aggiungi_parametro(comando, "@barcode", OleDb.OleDbType.VarChar, obj.barcode & "")
                ' Annotations, the specific SIAN origin text, colore and scalarino are sent as
                ' LongVarChar, while the other text fields go as VarChar.
                aggiungi_parametro(comando, "@annotazioni", OleDb.OleDbType.LongVarChar, obj.annotazione & "")
                aggiungi_parametro(comando, "@blocca_prezzo", OleDb.OleDbType.Boolean, obj.blocca_prezzo)
                aggiungi_parametro(comando, "@prezzo_netto_vendita", OleDb.OleDbType.Double, obj.prezzo_vendita_netto)
                aggiungi_parametro(comando, "@fk_idcatsian", OleDb.OleDbType.Integer, obj.fk_categoria_sian)
                aggiungi_parametro(comando, "@dscatsian", OleDb.OleDbType.VarChar, obj.descrizione_categoria_sian & "")
                aggiungi_parametro(comando, "@fk_idorsian", OleDb.OleDbType.Integer, obj.fk_origine_sian)
                aggiungi_parametro(comando, "@dsorsian", OleDb.OleDbType.VarChar, obj.descrizione_origine_sian & "")
                aggiungi_parametro(comando, "@dsorsp", OleDb.OleDbType.LongVarChar, obj.descrizione_origine_specifica_sian & "")
                aggiungi_parametro(comando, "@psp", OleDb.OleDbType.Boolean, obj.prima_spremitura)
                aggiungi_parametro(comando, "@ef", OleDb.OleDbType.Boolean, obj.estratto_a_freddo)
                aggiungi_parametro(comando, "@bio", OleDb.OleDbType.Boolean, obj.biologico)
                aggiungi_parametro(comando, "@fkcultivar", OleDb.OleDbType.Integer, obj.fk_cultivar)
                aggiungi_parametro(comando, "@fkregistro", OleDb.OleDbType.Integer, obj.fkregistro)
                aggiungi_parametro(comando, "@codlottoconf", OleDb.OleDbType.VarChar, obj.codice_lotto & "")

                aggiungi_parametro(comando, "@ct", OleDb.OleDbType.Boolean, obj.conto_terzi)
                aggiungi_parametro(comando, "@incv", OleDb.OleDbType.Boolean, obj.in_conversione)
                aggiungi_parametro(comando, "@artsian", OleDb.OleDbType.Boolean, obj.sian)

                ' The nine price fields pz1 to pz9 map to prezzo1 to prezzo9, and the following
                ' iv1 to iv9 flags map to ivato_1 to ivato_9 in the same numbering.
                aggiungi_parametro(comando, "@pz1", OleDb.OleDbType.Double, obj.prezzo1)
                aggiungi_parametro(comando, "@pz2", OleDb.OleDbType.Double, obj.prezzo2)
                aggiungi_parametro(comando, "@pz3", OleDb.OleDbType.Double, obj.prezzo3)
                aggiungi_parametro(comando, "@pz4", OleDb.OleDbType.Double, obj.prezzo4)
                aggiungi_parametro(comando, "@pz5", OleDb.OleDbType.Double, obj.prezzo5)
                aggiungi_parametro(comando, "@pz6", OleDb.OleDbType.Double, obj.prezzo6)
                aggiungi_parametro(comando, "@pz7", OleDb.OleDbType.Double, obj.prezzo7)
                aggiungi_parametro(comando, "@pz8", OleDb.OleDbType.Double, obj.prezzo8)
                aggiungi_parametro(comando, "@pz9", OleDb.OleDbType.Double, obj.prezzo9)
                aggiungi_parametro(comando, "@iv1", OleDb.OleDbType.Boolean, obj.ivato_1)
                aggiungi_parametro(comando, "@iv2", OleDb.OleDbType.Boolean, obj.ivato_2)
                aggiungi_parametro(comando, "@iv3", OleDb.OleDbType.Boolean, obj.ivato_3)
                aggiungi_parametro(comando, "@iv4", OleDb.OleDbType.Boolean, obj.ivato_4)
                aggiungi_parametro(comando, "@iv5", OleDb.OleDbType.Boolean, obj.ivato_5)
                aggiungi_parametro(comando, "@iv6", OleDb.OleDbType.Boolean, obj.ivato_6)
                aggiungi_parametro(comando, "@iv7", OleDb.OleDbType.Boolean, obj.ivato_7)
                aggiungi_parametro(comando, "@iv8", OleDb.OleDbType.Boolean, obj.ivato_8)
                aggiungi_parametro(comando, "@iv9", OleDb.OleDbType.Boolean, obj.ivato_9)
                aggiungi_parametro(comando, "@dscmr", OleDb.OleDbType.VarChar, obj.descrizione_cmr & "")
                aggiungi_parametro(comando, "@nmcl", OleDb.OleDbType.VarChar, obj.nomeclatura & "")
                aggiungi_parametro(comando, "@peso", OleDb.OleDbType.Double, obj.peso)
                aggiungi_parametro(comando, "@predacqua", OleDb.OleDbType.Boolean, obj.pred_acqua)
                aggiungi_parametro(comando, "@preddop", OleDb.OleDbType.Boolean, obj.pred_dop)
                aggiungi_parametro(comando, "@predbio", OleDb.OleDbType.Boolean, obj.pred_bio)
                aggiungi_parametro(comando, "@pcolore", OleDb.OleDbType.LongVarChar, obj.colore & "")
                aggiungi_parametro(comando, "@pscalarino", OleDb.OleDbType.LongVarChar, obj.scalarino & "")
                aggiungi_parametro(comando, "@tiplst", OleDb.OleDbType.VarChar, obj.tipo_listino & "")
                aggiungi_parametro(comando, "@f2", OleDb.OleDbType.Boolean, obj.f2)
                aggiungi_parametro(comando, "@f3", OleDb.OleDbType.Boolean, obj.f3)
                aggiungi_parametro(comando, "@f4", OleDb.OleDbType.Boolean, obj.f4)
                aggiungi_parametro(comando, "@f5", OleDb.OleDbType.Boolean, obj.f5)

                ' The command text and transaction are attached only after all parameters are in
                ' place, just before execution.
                comando.CommandText = query
                comando.Transaction = transazione

                comando.ExecuteNonQuery()
                ' The commit happens only after ExecuteNonQuery succeeds; if the INSERT throws,
                ' control goes to the Catch block and the transaction is rolled back instead.
                transazione.Commit()
                comando.Dispose()
                comando = Nothing
                transazione.Dispose()
                transazione = Nothing
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing

                risultato = True
            Catch ex As Exception
                If transazione IsNot Nothing Then
                    ' Rolling back undoes the partial work of this call, so a failed insert leaves
                    ' no row behind.
                    transazione.Rollback()
                End If
                If comando IsNot Nothing Then comando.Dispose()
                If connessione IsNot Nothing Then
                    connessione.Close()
                    connessione.Dispose()
                End If
                risultato = False
                ' The exception text is shown to the user and the method returns False rather than
                ' letting the exception reach the caller.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
            End Try
        End If

        Return risultato
    End Function

End Class
