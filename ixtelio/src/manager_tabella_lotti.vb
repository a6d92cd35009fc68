' Reads and writes lot records in the lotti table and works out their stock balances from the
' movement rows in magazzino, all through OleDb. Every data method opens its own connection from
' the string given to the constructor. It builds its SQL in the shared query field, runs it, maps
' the rows to tabella_lotti objects and closes the connection before returning. Writes run inside
' a transaction. Once the connection is open, failures are shown in a message box and returned as
' False, Nothing or -1 instead of being thrown. Inserts and updates must first pass
' campi_obbligatori.
Imports System.Data.OleDb

''' <summary>
''' An instance keeps no open connection between calls. It holds only the connection string and the
''' scratch query text, so one instance can serve any number of calls made one after another.
''' </summary>
Public Class manager_tabella_lotti
    ''' <summary>
    ''' Scratch buffer for SQL text. Every method assigns it afresh before appending clauses. Its
    ''' content after a call is therefore just the last statement that method built, and no method
    ''' relies on what an earlier call left in it.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Only the constructor sets this. Each method copies it into a new OleDbConnection, so every
    ''' call connects with the same string.
    ''' </summary>
    Dim stringa_di_connesione As String

    ''' <summary>
    ''' Stores the string without opening or checking it. A bad string shows up only when a method
    ''' calls Open. Every method except crea_tabella does that before its Try block, so the
    ''' resulting exception reaches the caller instead of a message box.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Chooses how the list methods wrap a lot-code search text with % wildcards. iniziano puts %
    ''' after the text, contegono puts it on both sides and finiscono puts it before the text.
    ''' </summary>
    Public Enum voci
        iniziano
        contegono
        finiscono
        ''' <summary>
        ''' These three names are aliases with the same values as the first three. A caller may pass
        ''' either spelling, and the Select Case in the list methods lands on the same branch.
        ''' </summary>
        inizia_per = iniziano
        contenga = contegono
        finisce_per = finiscono

    End Enum

    ''' <summary>
    ''' Returns a tabella_lotti whose only filled field is giacenza, the lot's
    ''' SUM(carico)-SUM(scarico) over its magazzino rows up to data_op. With aggiorna False the
    ''' cutoff includes movements stamped at data_op; with aggiorna True they are left out, giving
    ''' the balance just before an operation at that moment. Example: carico 100 at 09:00 and
    ''' scarico 30 at 10:00 with data_op 10:00 give 70 when aggiorna is False and 100 when it is
    ''' True.
    ''' </summary>
    Public Function dettagli_giacenza_al(ByVal data_op As Date, ByVal id_lotto As Integer, ByVal aggiorna As Boolean) As tabella_lotti
        Dim rec_aperto As OleDbDataReader
        Dim obj_aperto As tabella_lotti
        Dim serv_aperto As OleDbCommand
        Dim connessione_aperta As OleDbConnection
        ' Default result in case an exception escapes before the result is assigned; the Catch
        ' also sets Nothing explicitly.
        dettagli_giacenza_al = Nothing
        connessione_aperta = New OleDbConnection
        connessione_aperta.ConnectionString = stringa_di_connesione

        ' Opened outside the Try, so a connection failure propagates to the caller instead of
        ' producing the message box below.
        connessione_aperta.Open()
        Try
            ' The lot id is bound as a parameter, while the date cutoff is appended as literal
            ' text. The command therefore carries exactly one parameter, and OleDb's positional
            ' binding has only one slot to fill.
            query = "SELECT fk_lotto_confezionato,SUM(carico)-SUM(scarico) AS GIAC FROM  magazzino WHERE fk_lotto_confezionato=@fk_lotto_confezionato"
            If aggiorna = False Then
                ' The date is written as a #-delimited literal in month/day/year hour:minute form.
                ' Seconds are dropped, so a data_op of 10:00:45 acts as a cutoff of 10:00.
                query &= " AND data_operazione<=#" & data_op.ToString("MM/dd/yyyy HH:mm") & "#"
            Else
                ' Strict less-than leaves out movements at the same minute. When aggiorna is True,
                ' a movement already stored at data_op is therefore not counted in the balance.
                query &= " AND data_operazione<#" & data_op.ToString("MM/dd/yyyy HH:mm") & "#"
            End If
            query &= " GROUP BY fk_lotto_confezionato"
            ' HAVING <> 0 drops a lot whose movements net to zero. A zero balance and a lot with
            ' no movements before the cutoff both reach the Else branch and yield giacenza 0 in
            ' the same way.
            query &= " HAVING SUM(carico)-SUM(scarico) <> 0"
            serv_aperto = New OleDbCommand
            function_dll.aggiungi_parametro(serv_aperto, "@fk_lotto_confezionato", OleDbType.Integer, id_lotto)
            serv_aperto.Connection = connessione_aperta
            serv_aperto.CommandText = query
            rec_aperto = serv_aperto.ExecuteReader
            ' At most one row can come back, because the query filters and groups by a single lot
            ' id.
            If rec_aperto.HasRows Then
                rec_aperto.Read()
                obj_aperto = New tabella_lotti
                With obj_aperto
                    ' GIAC is read without a numeric check. A NULL sum fails the HAVING <> 0 test,
                    ' so any row that reaches here carries a number.
                    .giacenza = rec_aperto("GIAC")

                End With
                dettagli_giacenza_al = obj_aperto
                obj_aperto = Nothing
            Else
                ' Reached both for a lot with no movements before the cutoff and for one whose
                ' balance is exactly 0. The returned object does not let callers tell these two
                ' cases apart.
                Dim obj As New tabella_lotti

                With obj

                    .giacenza = 0


                End With
                dettagli_giacenza_al = obj
                obj = Nothing
            End If
            rec_aperto.Close()
            rec_aperto = Nothing
            serv_aperto.Dispose()
            serv_aperto = Nothing
            connessione_aperta.Close()
            connessione_aperta = Nothing
        Catch ex As Exception
            connessione_aperta.Close()
            connessione_aperta = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo Giacenza")
            ' Nothing on error, unlike the zero-balance object returned on the normal path.
            ' Callers must test for Nothing before reading giacenza.
            dettagli_giacenza_al = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns True when a required field is missing, which is the reverse of a usual valid flag;
    ''' callers abort on True. Checks run in the order id index, code, year and stop at the first
    ''' failure, so the user sees one message per attempt. Example: with id_lotto_indice 0 and anno
    ''' 0, only the id message appears.
    ''' </summary>
    Private Function campi_obbligatori(obj As tabella_lotti) As Boolean
        campi_obbligatori = False
        If obj.id_lotto_indice = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If
        ' In VB a Nothing string also equals "", so an unset code fails here as well as an empty
        ' one. A code made only of spaces passes, because the comparison is exact.
        If obj.codice_lotto = "" Then
            MsgBox("Campo codice obbligatorio", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If


        If obj.anno = 0 Then
            MsgBox("Campo anno obbligatorio", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Creates the lotti table with twelve base columns and returns True on success. Any failure,
    ''' such as the table already existing, is swallowed and returned as False with no message.
    ''' idlotto and codice_lotto are declared UNIQUE, so the database itself rejects duplicates on
    ''' top of the checks in inserimento_record.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        crea_tabella = False
        Dim connessione = New OleDbConnection
        Try
            query = "CREATE TABLE lotti (id_lotto INTEGER,idlotto INTEGER UNIQUE,codice_lotto VARCHAR(50) UNIQUE,data_creazione DATE,fk_articolo INTEGER,fk_anagrafica INTEGER,anno INTEGER,dtscad DATE,noop INTEGER,annata1 VARCHAR(50),umsl VARCHAR(50),fkfondipend INTEGER)"
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim serv = New OleDbCommand(query, connessione)
            serv.ExecuteNonQuery()
            serv = Nothing
            connessione.Close()
            connessione = Nothing
            crea_tabella = True
        Catch ex As Exception
            ' On the success path the connection was already closed and set to Nothing, hence the
            ' guard before closing here.
            If connessione IsNot Nothing Then connessione.Close()
            crea_tabella = False
        End Try
    End Function
    ''' <summary>
    ''' Deletes every lot whose anno equals the given year in one transaction, so on error none of
    ''' that year's lots are removed. No other table is checked for rows that point at these lots,
    ''' unlike elimina_record. Returns True even when no row matched the year.
    ''' </summary>
    Public Function elimina_anno_esercizio(anno_esercizio As Integer) As Boolean
        Dim bol As Boolean = False
        Dim transact As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()

        Try
            transact = conn.BeginTransaction
            Dim serv As New OleDbCommand
            serv.Connection = conn
            query = "DELETE FROM lotti "

            query &= " WHERE anno=@anno"

            function_dll.aggiungi_parametro(serv, "@anno", OleDbType.Integer, anno_esercizio)
            serv.CommandText = query
            ' Required here: once BeginTransaction has run, OleDb throws if a command on the same
            ' connection executes without being assigned the pending transaction.
            serv.Transaction = transact
            serv.ExecuteNonQuery()
            transact.Commit()
            serv.Dispose()
            serv = Nothing

            transact.Dispose()
            transact = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            bol = True
        Catch ex As Exception
            ' Undoes the delete if ExecuteNonQuery or Commit failed; the method then reports the
            ' error text and returns False.
            transact.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing

            bol = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        elimina_anno_esercizio = bol
    End Function
    ''' <summary>
    ''' Adds one lot after several gates: required fields via campi_obbligatori, an id_lotto other
    ''' than -1, no existing row with the same codice_lotto, and a True result from
    ''' function_dll.verifica_id for the id and year. The duplicate check and the insert share one
    ''' transaction. Returns True only after Commit; every refusal shows a message and returns
    ''' False.
    ''' </summary>
    Public Function inserimento_record(obj As tabella_lotti) As Boolean
        Dim bol As Boolean = False
        Dim transact As OleDbTransaction


        If campi_obbligatori(obj) = True Then

            bol = False
            inserimento_record = bol
            Exit Function
        End If
        ' -1 is what contatore_record and contatore_numero_operazione return when they fail. An
        ' id_lotto of -1 is refused here, before any connection is opened.
        If obj.id_lotto = -1 Then
            bol = False
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            ' Leaves without assigning the function result, which for a Boolean function is False.
            Exit Function
        End If
        transact = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            transact = conn.BeginTransaction
            Dim serv As New OleDbCommand
            serv.Connection = conn

            ' Counts rows that already carry exactly this code. The count runs inside the
            ' transaction, so it sees the same state the insert will write to.
            query = "SELECT COUNT(codice_lotto) FROM lotti  WHERE codice_lotto=@codice_lotto"


            function_dll.aggiungi_parametro(serv, "@codice_lotto", OleDbType.VarChar, obj.codice_lotto)
            serv.CommandText = query
            serv.Transaction = transact

            ' ExecuteScalar returns the COUNT as an object, and the Integer declaration converts
            ' it. A code never used before gives 0.
            Dim numero_articoli As Integer = serv.ExecuteScalar()

            ' On a duplicate the method returns False without Commit. Closing the connection ends
            ' the open transaction with nothing written.
            If numero_articoli > 0 Then
                MsgBox("Lotto già inserito", MsgBoxStyle.Exclamation, "DrateZo")
                bol = False
                conn.Close()
                conn = Nothing
                transact = Nothing

                inserimento_record = bol
                Exit Function
            End If

            ' A separate command carries the insert. The parameter list of serv, which already
            ' holds @codice_lotto for the duplicate count, therefore does not get mixed into the
            ' insert's parameters.
            Dim servc As New OleDbCommand
            servc.Connection = conn


            ' Nineteen columns, and the parameters below are added in exactly this order. OleDb
            ' binds parameters by position, not by name. Moving a column here without moving its
            ' parameter would write values into the wrong fields.
            query = "INSERT INTO lotti (id_lotto,idlotto,codice_lotto,data_creazione,fk_articolo,fk_anagrafica,anno,dtscad,noop,annata1,umsl,fkfondipend,fkimballo_1,fkfondo_1,dtdoclt,ndoclt,ntlt,fkmg,fkrc) VALUES (@id_lotto,@idlotto,@codice_lotto,@data_creazione,@fk_articolo,@fk_anagrafica,@anno,@dtscad,@noop,@annata1,@umsl,@fkfondipend,@fkimballo_1,@fkfondo_1,@dtdoclt,@ndoclt,@ntlt,@fkmg,@fkrc)"


            ' function_dll.verifica_id gets the table name, the id and year column names, both
            ' values, and the open connection and transaction. A False result aborts the insert as
            ' a duplicate index. The call runs before any parameter is added to servc.
            If function_dll.verifica_id("lotti", "id_lotto", "anno", obj.id_lotto, obj.anno, conn, transact) = False Then
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                transact = Nothing
                conn.Close()
                conn = Nothing
                bol = False
                inserimento_record = bol
                Exit Function
            End If


            ' id_lotto receives the counter value and idlotto the record index. Both are stored,
            ' and idlotto is the key that every other method here uses to find, update, delete and
            ' join a lot.
            function_dll.aggiungi_parametro(servc, "@id_lotto", OleDbType.Integer, obj.id_lotto)
            function_dll.aggiungi_parametro(servc, "@idlotto", OleDbType.Integer, obj.id_lotto_indice)
            ' Concatenating "" turns a Nothing string into an empty string, so these text columns
            ' never receive a null from this method.
            function_dll.aggiungi_parametro(servc, "@codice_lotto", OleDbType.VarChar, obj.codice_lotto & "")
            function_dll.aggiungi_parametro(servc, "@data_creazione", OleDbType.Date, obj.data_creazione)
            function_dll.aggiungi_parametro(servc, "@fk_articolo", OleDbType.Integer, obj.fk_articolo)
            function_dll.aggiungi_parametro(servc, "@fk_anagrafica", OleDbType.Integer, obj.fk_fornitore)
            function_dll.aggiungi_parametro(servc, "@anno", OleDbType.Integer, obj.anno)
            ' When IsDate rejects the value, the column gets DBNull instead. DBNull is added
            ' through AddWithValue at the same position, so the positional order of the parameter
            ' list still holds.
            If IsDate(obj.data_scadenza) = True Then
                function_dll.aggiungi_parametro(servc, "@dtscad", OleDbType.Date, obj.data_scadenza)
            Else
                servc.Parameters.AddWithValue("@dtscad", DBNull.Value)
            End If
            function_dll.aggiungi_parametro(servc, "@noop", OleDbType.Integer, obj.numero_operazione)
            function_dll.aggiungi_parametro(servc, "@annata1", OleDbType.VarChar, obj.annata & "")
            function_dll.aggiungi_parametro(servc, "@umsl", OleDbType.VarChar, obj.um & "")
            function_dll.aggiungi_parametro(servc, "@fkfondipend", OleDbType.Integer, obj.fk_fondi_pendenti)
            function_dll.aggiungi_parametro(servc, "@fkimballo_1", OleDbType.Integer, obj.fk_imballo)
            function_dll.aggiungi_parametro(servc, "@fkfondo_1", OleDbType.Integer, obj.fkfondo_1)
            If IsDate(obj.data_documento) = True Then
                function_dll.aggiungi_parametro(servc, "@dtdoclt", OleDbType.Date, obj.data_documento)
            Else
                servc.Parameters.AddWithValue("@dtdoclt", DBNull.Value)
            End If
            function_dll.aggiungi_parametro(servc, "@ndoclt", OleDbType.VarChar, obj.numero_documento & "")
            function_dll.aggiungi_parametro(servc, "@ntlt", OleDbType.VarChar, obj.note & "")
            function_dll.aggiungi_parametro(servc, "@fkmg", OleDbType.Integer, obj.fk_magazzino)
            function_dll.aggiungi_parametro(servc, "@fkrc", OleDbType.Integer, obj.fk_recipiente)

            servc.CommandText = query
            servc.Transaction = transact
            servc.ExecuteNonQuery()
            ' Commit happens only after the insert succeeds. Anything thrown earlier inside the
            ' Try lands in the Catch, which rolls back.
            transact.Commit()
            servc.Dispose()
            servc = Nothing

            transact.Dispose()
            transact = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

            bol = True
        Catch ex As Exception

            transact.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing

            bol = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")

        End Try
        inserimento_record = bol
    End Function
    ''' <summary>
    ''' Rewrites every editable column of the lot identified by id_lotto_indice; id_lotto is not
    ''' changed. A code is rejected only if it belongs to a different lot, so saving a lot with its
    ''' own unchanged code passes. On success it calls messaggi.conferma_aggiornamento and returns
    ''' True.
    ''' </summary>
    Public Function aggiornamento_record(obj As tabella_lotti) As Boolean
        aggiornamento_record = False
        If campi_obbligatori(obj) = True Then

            aggiornamento_record = False
            Exit Function

        End If

        Dim transact As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()

        Try
            transact = conn.BeginTransaction
            Dim serv As New OleDbCommand
            serv.Connection = conn


            'controllo sul numero se è un numero univoco salvarlo
            Dim al As OleDbDataReader

            ' Reads every row that holds the new code, together with its index, so the lot being
            ' edited can be told apart from other lots.
            query = "SELECT codice_lotto,idlotto FROM lotti  WHERE codice_lotto=@codice_lotto"

            function_dll.aggiungi_parametro(serv, "@codice_lotto", OleDbType.VarChar, obj.codice_lotto)
            serv.CommandText = query
            serv.Transaction = transact


            al = serv.ExecuteReader
            Dim presente As Boolean = False
            If al.HasRows Then

                While al.Read()


                    ' A match on any other idlotto marks the code as taken. Example: editing lot
                    ' 12 to code A1 while lot 15 already has A1 sets presente. If only lot 12 has
                    ' A1, nothing is flagged.
                    If al("idlotto") <> obj.id_lotto_indice Then
                        presente = True
                    End If
                End While
            End If
            ' The reader must be closed before servag runs, because a connection with an open
            ' OleDbDataReader cannot execute another command.
            al.Close()
            al = Nothing
            If presente = True Then
                MsgBox("Lotto già inserito", MsgBoxStyle.Exclamation, "DrateZo")

                aggiornamento_record = False
                conn.Close()
                conn = Nothing
                transact = Nothing

                Exit Function
            End If


            ' A fresh command starts with an empty parameter list. Reusing serv would have left
            ' @codice_lotto in the first position, ahead of the update values.
            Dim servag As New OleDbCommand
            servag.Connection = conn

            ' Parameters follow the seventeen SET columns in order, with @idlotto added last for
            ' the WHERE clause, because OleDb fills placeholders by position.
            query = "UPDATE lotti SET codice_lotto=@codice_lotto,data_creazione=@data_creazione,fk_articolo=@fk_articolo,fk_anagrafica=@fk_anagrafica,anno=@anno,dtscad=@dtscad,noop=@noop,annata1=@annata1,umsl=@umsl,fkfondipend=@fkfondipend,fkimballo_1=@fkimballo_1,fkfondo_1=@fkfondo_1,dtdoclt=@dtdoclt,ndoclt=@ndoclt,ntlt=@ntlt,fkmg=@fkmg,fkrc=@fkrc WHERE idlotto=@idlotto"


            function_dll.aggiungi_parametro(servag, "@codice_lotto", OleDbType.VarChar, obj.codice_lotto & "")
            function_dll.aggiungi_parametro(servag, "@data_creazione", OleDbType.Date, obj.data_creazione)
            function_dll.aggiungi_parametro(servag, "@fk_articolo", OleDbType.Integer, obj.fk_articolo)
            function_dll.aggiungi_parametro(servag, "@fk_anagrafica", OleDbType.Integer, obj.fk_fornitore)
            function_dll.aggiungi_parametro(servag, "@anno", OleDbType.Integer, obj.anno)
            If IsDate(obj.data_scadenza) = True Then
                function_dll.aggiungi_parametro(servag, "@dtscad", OleDbType.Date, obj.data_scadenza)
            Else
                servag.Parameters.AddWithValue("@dtscad", DBNull.Value)
            End If
            function_dll.aggiungi_parametro(servag, "@noop", OleDbType.Integer, obj.numero_operazione)
            function_dll.aggiungi_parametro(servag, "@annata1", OleDbType.VarChar, obj.annata & "")
            function_dll.aggiungi_parametro(servag, "@umsl", OleDbType.VarChar, obj.um & "")
            function_dll.aggiungi_parametro(servag, "@fkfondipend", OleDbType.Integer, obj.fk_fondi_pendenti)
            function_dll.aggiungi_parametro(servag, "@fkimballo_1", OleDbType.Integer, obj.fk_imballo)
            function_dll.aggiungi_parametro(servag, "@fkfondo_1", OleDbType.Integer, obj.fkfondo_1)

            If IsDate(obj.data_documento) = True Then
                function_dll.aggiungi_parametro(servag, "@dtdoclt", OleDbType.Date, obj.data_documento)
            Else
                servag.Parameters.AddWithValue("@dtdoclt", DBNull.Value)
            End If
            function_dll.aggiungi_parametro(servag, "@ndoclt", OleDbType.VarChar, obj.numero_documento & "")
            function_dll.aggiungi_parametro(servag, "@ntlt", OleDbType.VarChar, obj.note & "")
            function_dll.aggiungi_parametro(servag, "@fkmg", OleDbType.Integer, obj.fk_magazzino)
            function_dll.aggiungi_parametro(servag, "@fkrc", OleDbType.Integer, obj.fk_recipiente)
            function_dll.aggiungi_parametro(servag, "@idlotto", OleDbType.Integer, obj.id_lotto_indice)
            servag.CommandText = query
            servag.Transaction = transact
            ' An index that matches no row updates nothing and raises no error, and the method
            ' still reports success.
            servag.ExecuteNonQuery()
            transact.Commit()
            servag.Dispose()
            servag = Nothing

            transact.Dispose()
            transact = Nothing

            conn.Close()
            conn.Dispose()
            conn = Nothing
            aggiornamento_record = True
            ' Called only after the commit, so the confirmation is never shown for a change that
            ' was rolled back.
            messaggi.conferma_aggiornamento()
        Catch ex As Exception

            transact.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            aggiornamento_record = False

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
    End Function
    ''' <summary>
    ''' Deletes one lot by idlotto after the user confirms and after two dependency checks inside
    ''' the transaction. No magazzino movement may reference the lot, and no righe_fondi1 row may
    ''' reference it through fklottoe. Any hit shows a warning, rolls back and returns False; only a
    ''' lot without references is deleted and committed.
    ''' </summary>
    Public Function elimina_record(obj As tabella_lotti) As Boolean
        Dim bol As Boolean = False
        Dim msg As Integer
        ' Asked before any connection is opened, so declining costs no database work and returns
        ' False.
        msg = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, function_dll.titolo_libreria)

        If msg = vbNo Then
            bol = False
            elimina_record = bol
            Exit Function
        End If

        Dim transact As OleDbTransaction = Nothing

        Dim conn As New OleDbConnection

        conn.ConnectionString = stringa_di_connesione
        conn.Open()

        Try
            transact = conn.BeginTransaction
            'controllo per vedere se ha dei movimenti in magazzino
            Dim srvp As New OleDbCommand
            srvp.Connection = conn
            ' The index is concatenated as a number, so this count needs no parameter on srvp.
            query = "SELECT COUNT(fk_lotto_confezionato) FROM magazzino  WHERE fk_lotto_confezionato=" & obj.id_lotto_indice & ""
            srvp.CommandText = query
            srvp.Transaction = transact
            Dim existing_id As Integer
            existing_id = srvp.ExecuteScalar()

            ' Even one movement blocks the delete, whatever the resulting balance. A lot whose
            ' balance is 0 but which has past movements still cannot be deleted.
            If existing_id > 0 Then
                bol = False


                MsgBox("Attenzione non possibile eliminare il record selezionato perchè sono presenti dei movimenti in magazzino", MsgBoxStyle.Exclamation, "DrateZo")
                ' Nothing has been written at this point; the rollback only ends the transaction
                ' before the connection is closed.
                transact.Rollback()
                srvp = Nothing

                conn.Close()
                conn.Dispose()
                conn = Nothing



                elimina_record = bol
                Exit Function
            End If

            'controllo per vedere se ha dei movimenti nei fondi pendenti
            Dim srv_fdp As New OleDbCommand
            srv_fdp.Connection = conn
            ' Checked only after the stock test passes. A lot referenced in both tables reports
            ' only the magazzino warning.
            query = "SELECT COUNT(fklottoe) FROM righe_fondi1  WHERE fklottoe=" & obj.id_lotto_indice & ""
            srv_fdp.CommandText = query
            srv_fdp.Transaction = transact
            Dim esistenza_fondi_pendenti As Integer
            esistenza_fondi_pendenti = srv_fdp.ExecuteScalar()

            If esistenza_fondi_pendenti > 0 Then
                bol = False


                MsgBox("Attenzione non possibile eliminare il record selezionato perchè sono presenti dei movimenti in frutti pendenti", MsgBoxStyle.Exclamation, "DrateZo")
                transact.Rollback()
                srv_fdp = Nothing

                conn.Close()
                conn.Dispose()
                conn = Nothing



                elimina_record = bol
                Exit Function
            End If

            Dim serv As New OleDbCommand
            serv.Connection = conn
            ' Both checks and the delete run in the same transaction, so the delete acts on the
            ' state that the checks saw.
            query = "DELETE FROM lotti  WHERE idlotto=@idlotto"
            function_dll.aggiungi_parametro(serv, "@idlotto", OleDbType.Integer, obj.id_lotto_indice)
            serv.CommandText = query
            serv.Transaction = transact
            serv.ExecuteNonQuery()
            transact.Commit()
            serv.Dispose()
            serv = Nothing


            transact.Dispose()
            transact = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

            bol = True
        Catch ex As Exception
            transact.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing

            bol = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")

        End Try
        elimina_record = bol
    End Function
    ''' <summary>
    ''' Returns one entry per combination of lot, annata and article, with the stock balance of that
    ''' combination. The LEFT JOIN keeps lots without movements; their annata, article and balance
    ''' come back NULL and are stored as "", 0 and 0. Example: lot 5 with movements under two annate
    ''' yields two entries. It takes no filters.
    ''' </summary>
    Public Function elenco_record_1() As List(Of tabella_lotti)
        Dim rec_aperto As OleDbDataReader
        Dim elenco_aperto As List(Of tabella_lotti)
        Dim serv_aperto As OleDbCommand
        Dim connessione_aperta As OleDbConnection
        elenco_record_1 = Nothing
        connessione_aperta = New OleDbConnection
        connessione_aperta.ConnectionString = stringa_di_connesione
        connessione_aperta.Open()
        Try


            query = "SELECT idlotto,magazzino.annata,magazzino.fk_articolo AS fkart,SUM(carico) - SUM(scarico) AS gc FROM lotti  LEFT JOIN magazzino  ON lotti.idlotto=magazzino.fk_lotto_confezionato"


            serv_aperto = New OleDbCommand

            ' Grouping also by annata and article splits a lot's balance whenever its movements
            ' carry different values in those columns.
            query &= " GROUP BY idlotto,magazzino.annata,magazzino.fk_articolo"

            serv_aperto.Connection = connessione_aperta
            serv_aperto.CommandText = query
            rec_aperto = serv_aperto.ExecuteReader



            ' Created before the HasRows test, so an empty result gives an empty list rather than
            ' Nothing, unlike the other list methods.
            elenco_aperto = New List(Of tabella_lotti)
            If rec_aperto.HasRows Then


                While rec_aperto.Read()
                    Dim obj_aperto As New tabella_lotti

                    With obj_aperto

                        .id_lotto_indice = rec_aperto("idlotto")


                        .annata = rec_aperto("annata").ToString

                        ' IsNumeric rejects DBNull, which is what the outer join yields for a lot
                        ' with no movements.
                        If IsNumeric(rec_aperto("fkart")) = True Then
                            .fk_articolo = rec_aperto("fkart")
                        Else
                            .fk_articolo = 0
                        End If
                        If IsNumeric(rec_aperto("gc")) = True Then
                            .giacenza = rec_aperto("gc")
                        Else
                            .giacenza = 0
                        End If

                    End With
                    elenco_aperto.Add(obj_aperto)
                    obj_aperto = Nothing

                End While
                rec_aperto.Close()
                rec_aperto = Nothing

            End If

            serv_aperto.Dispose()
            serv_aperto = Nothing
            connessione_aperta.Close()
            connessione_aperta = Nothing

            elenco_record_1 = elenco_aperto


        Catch ex As Exception
            ' The caller gets Nothing on error and an empty list when there are no rows, so the
            ' two cases can be told apart.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_record_1 = Nothing
            connessione_aperta.Close()
            connessione_aperta = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Builds one of four lot-list queries from the flags on obj, adds optional filters, and maps
    ''' each row to a tabella_lotti with display text folded into codice_lotto and
    ''' descrizione_articolo. The four modes are: unaggregated lots (carica_lotti_non_associati),
    ''' package counts per lot and packaging (carica_per_confezioni), stock per lot, and stock per
    ''' lot and packaging (carica_per_imballi_generali). Returns Nothing, not an empty list, when no
    ''' row matches.
    ''' </summary>
    Public Function elenco_record_22(ByVal obj As tabella_lotti, ByVal tipo_di_voci As voci) As List(Of tabella_lotti)
        Dim rec_aperto As OleDbDataReader
        Dim elenco_aperto As List(Of tabella_lotti)
        Dim serv_aperto As OleDbCommand
        Dim connessione_aperta As OleDbConnection
        elenco_record_22 = Nothing
        connessione_aperta = New OleDbConnection
        connessione_aperta.ConnectionString = stringa_di_connesione
        connessione_aperta.Open()
        Try
            ' Before querying, this rewrites stored magazzino rows: a NULL fktracciaimb becomes 0.
            ' These updates run on every call, outside any transaction, and change the table
            ' itself, not just this result.
            Dim query_fktracciaimb As String = "UPDATE magazzino SET fktracciaimb=0 WHERE ([fktracciaimb] Is  Null)"
            Dim serving As OleDbCommand = New OleDbCommand(query_fktracciaimb, connessione_aperta)
            serving.ExecuteNonQuery()
            serving = Nothing

            ' Only rows where caricoimb and scaricoimb are both NULL get 0 in both columns. A row
            ' with just one of them NULL is left untouched.
            Dim query_upd_carimp As String = "UPDATE magazzino SET caricoimb=0,scaricoimb=0 WHERE ([caricoimb] Is  Null) AND ([scaricoimb] Is  Null)"
            Dim servi_upd_carimp As OleDbCommand = New OleDbCommand(query_upd_carimp, connessione_aperta)
            servi_upd_carimp.ExecuteNonQuery()
            servi_upd_carimp = Nothing


            serv_aperto = New OleDbCommand
            ' First mode: DISTINCT lot rows joined to their descriptions, with no SUM, GROUP BY or
            ' HAVING, so lots are listed whatever their balance. The magazzino join repeats a lot
            ' once per movement. DISTINCT folds those repeats back, because every selected column
            ' comes from lotti or from tables joined through it.
            If obj.carica_lotti_non_associati = True Then
                query = "SELECT DISTINCT idlotto,codice_lotto,data_creazione,dtscad,umsl,annata1,anagrafica.denominazione AS dn_anag,articoli.descrizione AS art,cultivar.descrizione_cultivar AS cult,fondi.descrizione_fondo AS dsfnd,fondi.particella AS part,fkfondipend,dtdoclt,ndoclt,ntlt,magazzini.descrizione_magazzino AS dsmag,recipienti.codice AS cdrc FROM (((((( lotti  LEFT JOIN magazzino  ON lotti.idlotto=magazzino.fk_lotto_confezionato) LEFT JOIN anagrafica  ON lotti.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN articoli  ON lotti.fk_articolo= articoli.id_prodotto) LEFT JOIN cultivar  ON articoli.fkcultivar=cultivar.id_cultivar) LEFT JOIN fondi  ON lotti.fkfondo_1=fondi.id_terreno) LEFT JOIN magazzini  ON lotti.fkmg=magazzini.id_magazzino) LEFT JOIN recipienti  ON lotti.fkrc=recipienti.idrecipiente"

                Dim dtgc As Date = obj.data_giacenza
                ' ok_gc records whether a WHERE has been written yet. Each filter appends WHERE
                ' when it is the first and AND otherwise, then sets the flag. Example: with only
                ' annata and fk_articolo 5 set, the clause becomes WHERE lotti.annata1=@annata1
                ' AND articoli.id_prodotto=5.
                Dim ok_gc As Boolean = False

                If obj.attiva_ricerca_per_giacenza = True Then
                    ' data_operazione belongs to the joined magazzino rows. This condition
                    ' therefore also removes lots that have no movement at all, which makes the
                    ' outer join act as an inner one for this search.
                    query &= " WHERE data_operazione<= #" & dtgc.ToString("MM/dd/yyyy HH:mm") & "#"
                    ok_gc = True
                End If

                ' Text filters are bound as parameters and numeric ones are concatenated.
                ' Parameters are added in the same order as their placeholders appear in the text,
                ' which OleDb needs because it binds by position.
                If obj.annata <> "" Then
                    If ok_gc = True Then
                        query &= " AND lotti.annata1=@annata1"
                    Else
                        query &= " WHERE lotti.annata1=@annata1"
                    End If
                    function_dll.aggiungi_parametro(serv_aperto, "@annata1", OleDbType.VarChar, obj.annata)
                    ok_gc = True
                End If

                ' Numeric filters apply only when above 0. A value of 0 means no filter for
                ' registro, article, the two SIAN keys, cultivar and supplier.
                If obj.fk_registro > 0 Then
                    If ok_gc = True Then
                        query &= " AND articoli.fkregistro=" & obj.fk_registro & ""
                    Else
                        query &= " WHERE articoli.fkregistro=" & obj.fk_registro & ""
                    End If
                    ok_gc = True
                End If
                If obj.fk_articolo > 0 Then
                    If ok_gc = True Then
                        query &= " AND articoli.id_prodotto=" & obj.fk_articolo & ""
                    Else
                        query &= " WHERE articoli.id_prodotto=" & obj.fk_articolo & ""
                    End If
                    ok_gc = True
                End If

                If obj.barcode_articolo <> "" Then
                    If ok_gc = True Then
                        query &= " AND articoli.barcode=@articoli.barcode"
                        function_dll.aggiungi_parametro(serv_aperto, "@articoli.barcode", OleDbType.VarChar, obj.barcode_articolo)
                    Else
                        query &= " WHERE articoli.barcode=@articoli.barcode"
                        function_dll.aggiungi_parametro(serv_aperto, "@articoli.barcode", OleDbType.VarChar, obj.barcode_articolo)

                    End If
                    ok_gc = True
                End If

                If obj.fk_categoria_sian > 0 Then
                    If ok_gc = True Then
                        query &= " AND articoli.fk_idcatsian=" & obj.fk_categoria_sian & ""
                    Else
                        query &= " WHERE articoli.fk_idcatsian=" & obj.fk_categoria_sian & ""
                    End If
                    ok_gc = True
                End If
                If obj.fk_origine_sian > 0 Then
                    If ok_gc = True Then
                        query &= " AND articoli.fk_idorsian=" & obj.fk_origine_sian & ""
                    Else
                        query &= " WHERE articoli.fk_idorsian=" & obj.fk_origine_sian & ""
                    End If
                    ok_gc = True
                End If
                If obj.origine_specifica <> "" Then
                    If ok_gc = True Then
                        query &= " AND articoli.dsorsp=@dsorsp"
                    Else
                        query &= " WHERE articoli.dsorsp=@dsorsp"
                    End If
                    function_dll.aggiungi_parametro(serv_aperto, "@dsorsp", OleDbType.VarChar, obj.origine_specifica)
                    ok_gc = True
                End If
                ' When lavorazione is set, all five article flags (ef, psp, bio, ct, incv) become
                ' filters, each matching the object's value whether true or false. When it is not
                ' set, none of them filters. Example: lavorazione True with only biologico True
                ' keeps articles with bio true and the other four flags false.
                If obj.lavorazione = True Then
                    If obj.estratto_a_freddo = True Then
                        If ok_gc = True Then
                            query &= " AND articoli.ef=true"
                        Else
                            query &= " WHERE articoli.ef=true"
                        End If
                        ok_gc = True
                    Else
                        If ok_gc = True Then
                            query &= " AND articoli.ef=False"
                        Else
                            query &= " WHERE articoli.ef=False"
                        End If
                        ok_gc = True
                    End If

                    If obj.prima_spremitura = True Then
                        If ok_gc = True Then
                            query &= " AND articoli.psp=true"
                        Else
                            query &= " WHERE articoli.psp=true"
                        End If
                        ok_gc = True
                    Else
                        If ok_gc = True Then
                            query &= " AND articoli.psp=False"
                        Else
                            query &= " WHERE articoli.psp=False"
                        End If
                        ok_gc = True

                    End If
                    If obj.biologico = True Then
                        If ok_gc = True Then
                            query &= " AND articoli.bio=true"
                        Else
                            query &= " WHERE articoli.bio=true"
                        End If
                        ok_gc = True
                    Else
                        If ok_gc = True Then
                            query &= " AND articoli.bio=False"
                        Else
                            query &= " WHERE articoli.bio=False"
                        End If
                        ok_gc = True

                    End If
                    If obj.conto_terzi = True Then
                        If ok_gc = True Then
                            query &= " AND articoli.ct=true"
                        Else
                            query &= " WHERE articoli.ct=true"
                        End If
                        ok_gc = True
                    Else
                        If ok_gc = True Then
                            query &= " AND articoli.ct=False"
                        Else
                            query &= " WHERE articoli.ct=False"
                        End If
                        ok_gc = True

                    End If
                    If obj.in_conversione = True Then
                        If ok_gc = True Then
                            query &= " AND articoli.incv=true"
                        Else
                            query &= " WHERE articoli.incv=true"
                        End If
                        ok_gc = True
                    Else
                        If ok_gc = True Then
                            query &= " AND articoli.incv=False"
                        Else
                            query &= " WHERE articoli.incv=False"
                        End If
                        ok_gc = True

                    End If
                End If
                If obj.fk_cultivar > 0 Then
                    If ok_gc = True Then
                        query &= " AND articoli.fkcultivar=" & obj.fk_cultivar & ""
                    Else
                        query &= " WHERE articoli.fkcultivar=" & obj.fk_cultivar & ""
                    End If
                    ok_gc = True
                End If

                If obj.fk_fornitore > 0 Then
                    If ok_gc = True Then
                        query &= " AND lotti.fk_anagrafica=" & obj.fk_fornitore & ""
                    Else
                        query &= " WHERE lotti.fk_anagrafica=" & obj.fk_fornitore & ""
                    End If
                    ok_gc = True
                End If

                ' The code filter comes last, so its parameter follows any annata, barcode and
                ' origin parameters added above. tipo_di_voci picks the wildcard form: for code
                ' L23, iniziano gives L23%, contegono %L23% and finiscono %L23.
                If obj.codice_lotto <> "" Then
                    If ok_gc = False Then
                        query &= " WHERE codice_lotto LIKE @codice_lotto"
                    Else
                        query &= " AND codice_lotto LIKE @codice_lotto"
                    End If
                    Select Case tipo_di_voci
                        Case voci.iniziano
                            function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, obj.codice_lotto & "%")
                        Case voci.contegono
                            function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, "%" & obj.codice_lotto & "%")
                        Case voci.finiscono
                            function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, "%" & obj.codice_lotto)
                    End Select
                    ok_gc = True
                End If

                '*************************************************************** Query carica per confezioni *************************************************

            Else
                ' Second mode: counts packages as SUM(caricoimb)-SUM(scaricoimb) under the alias
                ' conf. It joins imballi through magazzino.fkimballo, so each lot yields one row
                ' per packaging type.
                If obj.carica_per_confezioni = True Then
                    query = "SELECT idlotto,codice_lotto,data_creazione,dtscad,umsl,annata1,SUM(caricoimb) - SUM(scaricoimb) AS conf,anagrafica.denominazione AS dn_anag,articoli.descrizione AS art,cultivar.descrizione_cultivar AS cult,imballi.descrizione_imballo AS dsimb,fondi.descrizione_fondo AS dsfnd,fondi.particella AS part,fkfondipend,dtdoclt,ndoclt,ntlt,magazzini.descrizione_magazzino AS dsmag,recipienti.codice AS cdrc,magazzino.fkimballo AS idimba FROM ((((((( lotti  LEFT JOIN magazzino  ON lotti.idlotto=magazzino.fk_lotto_confezionato) LEFT JOIN anagrafica  ON lotti.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN articoli  ON lotti.fk_articolo= articoli.id_prodotto) LEFT JOIN cultivar  ON articoli.fkcultivar=cultivar.id_cultivar) LEFT JOIN imballi  ON magazzino.fkimballo=imballi.id_imballo) LEFT JOIN fondi  ON lotti.fkfondo_1=fondi.id_terreno) LEFT JOIN magazzini  ON lotti.fkmg=magazzini.id_magazzino) LEFT JOIN recipienti  ON lotti.fkrc=recipienti.idrecipiente"

                    Dim dtgc As Date = obj.data_giacenza
                    Dim ok_gc As Boolean = False

                    ' Each mode repeats the same date and annata filters with its own ok_gc flag,
                    ' so the WHERE keyword starts afresh in whichever branch runs.
                    If obj.attiva_ricerca_per_giacenza = True Then
                        query &= " WHERE data_operazione<= #" & dtgc.ToString("MM/dd/yyyy HH:mm") & "#"
                        ok_gc = True
                    End If

                    If obj.annata <> "" Then
                        If ok_gc = True Then
                            query &= " AND lotti.annata1=@annata1"
                        Else
                            query &= " WHERE lotti.annata1=@annata1"
                        End If
                        function_dll.aggiungi_parametro(serv_aperto, "@annata1", OleDbType.VarChar, obj.annata)
                        ok_gc = True
                    End If

                    ' solo_imballi keeps movements that have a packaging; solo_grezzo keeps those
                    ' with none, where 0 and NULL both count as none. Setting both leaves no rows,
                    ' since no fkimballo can be above 0 and also 0 or NULL.
                    If obj.solo_imballi = True Then
                        If ok_gc = True Then
                            query &= " AND magazzino.fkimballo>0"
                        Else
                            query &= " WHERE magazzino.fkimballo>0"
                        End If
                        ok_gc = True
                    End If
                    If obj.solo_grezzo = True Then
                        If ok_gc = True Then
                            query &= " AND (magazzino.fkimballo=0 Or magazzino.fkimballo IS NULL)"
                        Else
                            query &= " WHERE (magazzino.fkimballo=0 Or magazzino.fkimballo IS NULL)"
                        End If
                        ok_gc = True
                    End If
                    If obj.fk_registro > 0 Then
                        If ok_gc = True Then
                            query &= " AND articoli.fkregistro=" & obj.fk_registro & ""
                        Else
                            query &= " WHERE articoli.fkregistro=" & obj.fk_registro & ""
                        End If
                        ok_gc = True
                    End If
                    If obj.fk_articolo > 0 Then
                        If ok_gc = True Then
                            query &= " AND articoli.id_prodotto=" & obj.fk_articolo & ""
                        Else
                            query &= " WHERE articoli.id_prodotto=" & obj.fk_articolo & ""
                        End If
                        ok_gc = True
                    End If

                    If obj.barcode_articolo <> "" Then
                        If ok_gc = True Then
                            query &= " AND articoli.barcode=@articoli.barcode"
                            function_dll.aggiungi_parametro(serv_aperto, "@articoli.barcode", OleDbType.VarChar, obj.barcode_articolo)
                        Else
                            query &= " WHERE articoli.barcode=@articoli.barcode"
                            function_dll.aggiungi_parametro(serv_aperto, "@articoli.barcode", OleDbType.VarChar, obj.barcode_articolo)

                        End If
                        ok_gc = True
                    End If

                    If obj.fk_categoria_sian > 0 Then
                        If ok_gc = True Then
                            query &= " AND articoli.fk_idcatsian=" & obj.fk_categoria_sian & ""
                        Else
                            query &= " WHERE articoli.fk_idcatsian=" & obj.fk_categoria_sian & ""
                        End If
                        ok_gc = True
                    End If
                    If obj.fk_origine_sian > 0 Then
                        If ok_gc = True Then
                            query &= " AND articoli.fk_idorsian=" & obj.fk_origine_sian & ""
                        Else
                            query &= " WHERE articoli.fk_idorsian=" & obj.fk_origine_sian & ""
                        End If
                        ok_gc = True
                    End If
                    If obj.origine_specifica <> "" Then
                        If ok_gc = True Then
                            query &= " AND articoli.dsorsp=@dsorsp"
                        Else
                            query &= " WHERE articoli.dsorsp=@dsorsp"
                        End If
                        function_dll.aggiungi_parametro(serv_aperto, "@dsorsp", OleDbType.VarChar, obj.origine_specifica)
                        ok_gc = True
                    End If
                    If obj.lavorazione = True Then
                        If obj.estratto_a_freddo = True Then
                            If ok_gc = True Then
                                query &= " AND articoli.ef=true"
                            Else
                                query &= " WHERE articoli.ef=true"
                            End If
                            ok_gc = True
                        Else
                            If ok_gc = True Then
                                query &= " AND articoli.ef=False"
                            Else
                                query &= " WHERE articoli.ef=False"
                            End If
                            ok_gc = True
                        End If

                        If obj.prima_spremitura = True Then
                            If ok_gc = True Then
                                query &= " AND articoli.psp=true"
                            Else
                                query &= " WHERE articoli.psp=true"
                            End If
                            ok_gc = True
                        Else
                            If ok_gc = True Then
                                query &= " AND articoli.psp=False"
                            Else
                                query &= " WHERE articoli.psp=False"
                            End If
                            ok_gc = True

                        End If
                        If obj.biologico = True Then
                            If ok_gc = True Then
                                query &= " AND articoli.bio=true"
                            Else
                                query &= " WHERE articoli.bio=true"
                            End If
                            ok_gc = True
                        Else
                            If ok_gc = True Then
                                query &= " AND articoli.bio=False"
                            Else
                                query &= " WHERE articoli.bio=False"
                            End If
                            ok_gc = True

                        End If
                        If obj.conto_terzi = True Then
                            If ok_gc = True Then
                                query &= " AND articoli.ct=true"
                            Else
                                query &= " WHERE articoli.ct=true"
                            End If
                            ok_gc = True
                        Else
                            If ok_gc = True Then
                                query &= " AND articoli.ct=False"
                            Else
                                query &= " WHERE articoli.ct=False"
                            End If
                            ok_gc = True

                        End If
                        If obj.in_conversione = True Then
                            If ok_gc = True Then
                                query &= " AND articoli.incv=true"
                            Else
                                query &= " WHERE articoli.incv=true"
                            End If
                            ok_gc = True
                        Else
                            If ok_gc = True Then
                                query &= " AND articoli.incv=False"
                            Else
                                query &= " WHERE articoli.incv=False"
                            End If
                            ok_gc = True

                        End If
                    End If
                    If obj.fk_cultivar > 0 Then
                        If ok_gc = True Then
                            query &= " AND articoli.fkcultivar=" & obj.fk_cultivar & ""
                        Else
                            query &= " WHERE articoli.fkcultivar=" & obj.fk_cultivar & ""
                        End If
                        ok_gc = True
                    End If

                    If obj.fk_fornitore > 0 Then
                        If ok_gc = True Then
                            query &= " AND lotti.fk_anagrafica=" & obj.fk_fornitore & ""
                        Else
                            query &= " WHERE lotti.fk_anagrafica=" & obj.fk_fornitore & ""
                        End If
                        ok_gc = True
                    End If

                    ' Narrows the movement rows to a single packaging id before they are summed.
                    If obj.fk_imballo > 0 Then
                        If ok_gc = True Then
                            query &= " AND magazzino.fkimballo=" & obj.fk_imballo & ""
                        Else
                            query &= " WHERE magazzino.fkimballo=" & obj.fk_imballo & ""
                        End If
                        ok_gc = True
                    End If

                    If obj.codice_lotto <> "" Then
                        If ok_gc = False Then
                            query &= " WHERE codice_lotto LIKE @codice_lotto"
                        Else
                            query &= " AND codice_lotto LIKE @codice_lotto"
                        End If
                        Select Case tipo_di_voci
                            Case voci.iniziano
                                function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, obj.codice_lotto & "%")
                            Case voci.contegono
                                function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, "%" & obj.codice_lotto & "%")
                            Case voci.finiscono
                                function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, "%" & obj.codice_lotto)
                        End Select
                        ok_gc = True
                    End If

                    ' The GROUP BY lists every selected column that is not aggregated. Including
                    ' magazzino.fkimballo is what splits each lot by packaging.
                    query &= " GROUP BY idlotto,codice_lotto,data_creazione,dtscad,umsl,anagrafica.denominazione,articoli.descrizione,cultivar.descrizione_cultivar,annata1,imballi.descrizione_imballo,fondi.descrizione_fondo,fondi.particella,fkfondipend,dtdoclt,ndoclt,ntlt,magazzini.descrizione_magazzino,recipienti.codice,magazzino.fkimballo"

                    ' lotti_inferiori_zero chooses between lots that still hold packages (>0) and
                    ' lots at 0 or below (<1, which for whole-number counts means 0 or less). Both
                    ' branches also require a packaging id on the group.
                    If obj.lotti_inferiori_zero = False Then
                        query &= " HAVING SUM(caricoimb)-SUM(scaricoimb) >0 AND magazzino.fkimballo>0"
                    Else
                        query &= " HAVING SUM(caricoimb)-SUM(scaricoimb) <1 AND magazzino.fkimballo >0"
                    End If


                    'Else di carico_per_confezioni
                Else
                    ' Third mode: stock in carico/scarico units per lot, without the imballi join,
                    ' so all packagings of a lot are summed together into one row.
                    If obj.carica_per_imballi_generali = False Then
                        query = "SELECT idlotto,codice_lotto,data_creazione,dtscad,umsl,annata1,SUM(carico) - SUM(scarico) AS gc,anagrafica.denominazione AS dn_anag,articoli.descrizione AS art,cultivar.descrizione_cultivar AS cult,fondi.descrizione_fondo AS dsfnd,fondi.particella AS part,fkfondipend,dtdoclt,ndoclt,ntlt,magazzini.descrizione_magazzino AS dsmag,recipienti.codice AS cdrc FROM (((((( lotti  LEFT JOIN magazzino  ON lotti.idlotto=magazzino.fk_lotto_confezionato) LEFT JOIN anagrafica  ON lotti.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN articoli  ON lotti.fk_articolo= articoli.id_prodotto) LEFT JOIN cultivar  ON articoli.fkcultivar=cultivar.id_cultivar) LEFT JOIN fondi  ON lotti.fkfondo_1=fondi.id_terreno) LEFT JOIN magazzini  ON lotti.fkmg=magazzini.id_magazzino) LEFT JOIN recipienti  ON lotti.fkrc=recipienti.idrecipiente"

                        Dim dtgc As Date = obj.data_giacenza
                        Dim ok_gc As Boolean = False

                        If obj.attiva_ricerca_per_giacenza = True Then
                            query &= " WHERE data_operazione<= #" & dtgc.ToString("MM/dd/yyyy HH:mm") & "#"
                            ok_gc = True
                        End If

                        If obj.annata <> "" Then
                            If ok_gc = True Then
                                query &= " AND lotti.annata1=@annata1"
                            Else
                                query &= " WHERE lotti.annata1=@annata1"
                            End If
                            function_dll.aggiungi_parametro(serv_aperto, "@annata1", OleDbType.VarChar, obj.annata)
                            ok_gc = True
                        End If


                        If obj.fk_registro > 0 Then
                            If ok_gc = True Then
                                query &= " AND articoli.fkregistro=" & obj.fk_registro & ""
                            Else
                                query &= " WHERE articoli.fkregistro=" & obj.fk_registro & ""
                            End If
                            ok_gc = True
                        End If
                        If obj.fk_articolo > 0 Then
                            If ok_gc = True Then
                                query &= " AND articoli.id_prodotto=" & obj.fk_articolo & ""
                            Else
                                query &= " WHERE articoli.id_prodotto=" & obj.fk_articolo & ""
                            End If
                            ok_gc = True
                        End If

                        If obj.barcode_articolo <> "" Then
                            If ok_gc = True Then
                                query &= " AND articoli.barcode=@articoli.barcode"
                                function_dll.aggiungi_parametro(serv_aperto, "@articoli.barcode", OleDbType.VarChar, obj.barcode_articolo)
                            Else
                                query &= " WHERE articoli.barcode=@articoli.barcode"
                                function_dll.aggiungi_parametro(serv_aperto, "@articoli.barcode", OleDbType.VarChar, obj.barcode_articolo)

                            End If
                            ok_gc = True
                        End If

                        If obj.fk_categoria_sian > 0 Then
                            If ok_gc = True Then
                                query &= " AND articoli.fk_idcatsian=" & obj.fk_categoria_sian & ""
                            Else
                                query &= " WHERE articoli.fk_idcatsian=" & obj.fk_categoria_sian & ""
                            End If
                            ok_gc = True
                        End If
                        If obj.fk_origine_sian > 0 Then
                            If ok_gc = True Then
                                query &= " AND articoli.fk_idorsian=" & obj.fk_origine_sian & ""
                            Else
                                query &= " WHERE articoli.fk_idorsian=" & obj.fk_origine_sian & ""
                            End If
                            ok_gc = True
                        End If
                        If obj.origine_specifica <> "" Then
                            If ok_gc = True Then
                                query &= " AND articoli.dsorsp=@dsorsp"
                            Else
                                query &= " WHERE articoli.dsorsp=@dsorsp"
                            End If
                            function_dll.aggiungi_parametro(serv_aperto, "@dsorsp", OleDbType.VarChar, obj.origine_specifica)
                            ok_gc = True
                        End If
                        If obj.lavorazione = True Then
                            If obj.estratto_a_freddo = True Then
                                If ok_gc = True Then
                                    query &= " AND articoli.ef=true"
                                Else
                                    query &= " WHERE articoli.ef=true"
                                End If
                                ok_gc = True
                            Else
                                If ok_gc = True Then
                                    query &= " AND articoli.ef=False"
                                Else
                                    query &= " WHERE articoli.ef=False"
                                End If
                                ok_gc = True
                            End If

                            If obj.prima_spremitura = True Then
                                If ok_gc = True Then
                                    query &= " AND articoli.psp=true"
                                Else
                                    query &= " WHERE articoli.psp=true"
                                End If
                                ok_gc = True
                            Else
                                If ok_gc = True Then
                                    query &= " AND articoli.psp=False"
                                Else
                                    query &= " WHERE articoli.psp=False"
                                End If
                                ok_gc = True

                            End If
                            If obj.biologico = True Then
                                If ok_gc = True Then
                                    query &= " AND articoli.bio=true"
                                Else
                                    query &= " WHERE articoli.bio=true"
                                End If
                                ok_gc = True
                            Else
                                If ok_gc = True Then
                                    query &= " AND articoli.bio=False"
                                Else
                                    query &= " WHERE articoli.bio=False"
                                End If
                                ok_gc = True

                            End If
                            If obj.conto_terzi = True Then
                                If ok_gc = True Then
                                    query &= " AND articoli.ct=true"
                                Else
                                    query &= " WHERE articoli.ct=true"
                                End If
                                ok_gc = True
                            Else
                                If ok_gc = True Then
                                    query &= " AND articoli.ct=False"
                                Else
                                    query &= " WHERE articoli.ct=False"
                                End If
                                ok_gc = True

                            End If
                            If obj.in_conversione = True Then
                                If ok_gc = True Then
                                    query &= " AND articoli.incv=true"
                                Else
                                    query &= " WHERE articoli.incv=true"
                                End If
                                ok_gc = True
                            Else
                                If ok_gc = True Then
                                    query &= " AND articoli.incv=False"
                                Else
                                    query &= " WHERE articoli.incv=False"
                                End If
                                ok_gc = True

                            End If
                        End If
                        If obj.fk_cultivar > 0 Then
                            If ok_gc = True Then
                                query &= " AND articoli.fkcultivar=" & obj.fk_cultivar & ""
                            Else
                                query &= " WHERE articoli.fkcultivar=" & obj.fk_cultivar & ""
                            End If
                            ok_gc = True
                        End If

                        If obj.fk_fornitore > 0 Then
                            If ok_gc = True Then
                                query &= " AND lotti.fk_anagrafica=" & obj.fk_fornitore & ""
                            Else
                                query &= " WHERE lotti.fk_anagrafica=" & obj.fk_fornitore & ""
                            End If
                            ok_gc = True
                        End If

                        If obj.codice_lotto <> "" Then
                            If ok_gc = False Then
                                query &= " WHERE codice_lotto LIKE @codice_lotto"
                            Else
                                query &= " AND codice_lotto LIKE @codice_lotto"
                            End If
                            Select Case tipo_di_voci
                                Case voci.iniziano
                                    function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, obj.codice_lotto & "%")
                                Case voci.contegono
                                    function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, "%" & obj.codice_lotto & "%")
                                Case voci.finiscono
                                    function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, "%" & obj.codice_lotto)
                            End Select
                            ok_gc = True
                        End If

                        ' HAVING tests the same expression as the gc column. Example: carico 50
                        ' and scarico 50 give 0, so the lot appears only when lotti_inferiori_zero
                        ' is set.
                        query &= " GROUP BY idlotto,codice_lotto,data_creazione,dtscad,umsl,anagrafica.denominazione,articoli.descrizione,cultivar.descrizione_cultivar,annata1,fondi.descrizione_fondo,fondi.particella,fkfondipend,dtdoclt,ndoclt,ntlt,magazzini.descrizione_magazzino,recipienti.codice"

                        If obj.lotti_inferiori_zero = False Then
                            query &= " HAVING SUM(carico) - SUM(scarico) >0"
                        Else
                            query &= " HAVING SUM(carico) - SUM(scarico) <1"
                        End If

                        ' caso in cui carico_per_imballi= true
                    Else

                        ' Fourth mode: stock in carico/scarico units as in the third, but joined
                        ' to imballi and grouped by magazzino.fkimballo. A lot with two packagings
                        ' yields two rows, each with its own gc.
                        query = "SELECT idlotto,codice_lotto,data_creazione,dtscad,umsl,annata1,SUM(carico) - SUM(scarico) AS gc,anagrafica.denominazione AS dn_anag,articoli.descrizione AS art,cultivar.descrizione_cultivar AS cult,imballi.descrizione_imballo AS dsimb,fondi.descrizione_fondo AS dsfnd,fondi.particella AS part,fkfondipend,dtdoclt,ndoclt,ntlt,magazzini.descrizione_magazzino AS dsmag,recipienti.codice AS cdrc,magazzino.fkimballo AS idimba FROM ((((((( lotti  LEFT JOIN magazzino  ON lotti.idlotto=magazzino.fk_lotto_confezionato) LEFT JOIN anagrafica  ON lotti.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN articoli  ON lotti.fk_articolo= articoli.id_prodotto) LEFT JOIN cultivar  ON articoli.fkcultivar=cultivar.id_cultivar) LEFT JOIN imballi  ON magazzino.fkimballo=imballi.id_imballo) LEFT JOIN fondi  ON lotti.fkfondo_1=fondi.id_terreno) LEFT JOIN magazzini  ON lotti.fkmg=magazzini.id_magazzino) LEFT JOIN recipienti  ON lotti.fkrc=recipienti.idrecipiente"

                        Dim dtgc As Date = obj.data_giacenza
                        Dim ok_gc As Boolean = False

                        If obj.attiva_ricerca_per_giacenza = True Then
                            query &= " WHERE data_operazione<= #" & dtgc.ToString("MM/dd/yyyy HH:mm") & "#"
                            ok_gc = True
                        End If

                        If obj.annata <> "" Then
                            If ok_gc = True Then
                                query &= " AND lotti.annata1=@annata1"
                            Else
                                query &= " WHERE lotti.annata1=@annata1"
                            End If
                            function_dll.aggiungi_parametro(serv_aperto, "@annata1", OleDbType.VarChar, obj.annata)
                            ok_gc = True
                        End If

                        ' solo_imballi, solo_grezzo and the fk_imballo filter appear only in the
                        ' second and fourth modes of this method. The first and third modes ignore
                        ' them.
                        If obj.solo_imballi = True Then
                            If ok_gc = True Then
                                query &= " AND magazzino.fkimballo>0"
                            Else
                                query &= " WHERE magazzino.fkimballo>0"
                            End If
                            ok_gc = True
                        End If
                        If obj.solo_grezzo = True Then
                            If ok_gc = True Then
                                query &= " AND (magazzino.fkimballo=0 Or magazzino.fkimballo IS NULL)"
                            Else
                                query &= " WHERE (magazzino.fkimballo=0 Or magazzino.fkimballo IS NULL)"
                            End If
                            ok_gc = True
                        End If
                        If obj.fk_registro > 0 Then
                            If ok_gc = True Then
                                query &= " AND articoli.fkregistro=" & obj.fk_registro & ""
                            Else
                                query &= " WHERE articoli.fkregistro=" & obj.fk_registro & ""
                            End If
                            ok_gc = True
                        End If
                        If obj.fk_articolo > 0 Then
                            If ok_gc = True Then
                                query &= " AND articoli.id_prodotto=" & obj.fk_articolo & ""
                            Else
                                query &= " WHERE articoli.id_prodotto=" & obj.fk_articolo & ""
                            End If
                            ok_gc = True
                        End If

                        If obj.barcode_articolo <> "" Then
                            If ok_gc = True Then
                                query &= " AND articoli.barcode=@articoli.barcode"
                                function_dll.aggiungi_parametro(serv_aperto, "@articoli.barcode", OleDbType.VarChar, obj.barcode_articolo)
                            Else
                                query &= " WHERE articoli.barcode=@articoli.barcode"
                                function_dll.aggiungi_parametro(serv_aperto, "@articoli.barcode", OleDbType.VarChar, obj.barcode_articolo)

                            End If
                            ok_gc = True
                        End If

                        If obj.fk_categoria_sian > 0 Then
                            If ok_gc = True Then
                                query &= " AND articoli.fk_idcatsian=" & obj.fk_categoria_sian & ""
                            Else
                                query &= " WHERE articoli.fk_idcatsian=" & obj.fk_categoria_sian & ""
                            End If
                            ok_gc = True
                        End If
                        If obj.fk_origine_sian > 0 Then
                            If ok_gc = True Then
                                query &= " AND articoli.fk_idorsian=" & obj.fk_origine_sian & ""
                            Else
                                query &= " WHERE articoli.fk_idorsian=" & obj.fk_origine_sian & ""
                            End If
                            ok_gc = True
                        End If
                        If obj.origine_specifica <> "" Then
                            If ok_gc = True Then
                                query &= " AND articoli.dsorsp=@dsorsp"
                            Else
                                query &= " WHERE articoli.dsorsp=@dsorsp"
                            End If
                            function_dll.aggiungi_parametro(serv_aperto, "@dsorsp", OleDbType.VarChar, obj.origine_specifica)
                            ok_gc = True
                        End If
                        If obj.lavorazione = True Then
                            If obj.estratto_a_freddo = True Then
                                If ok_gc = True Then
                                    query &= " AND articoli.ef=true"
                                Else
                                    query &= " WHERE articoli.ef=true"
                                End If
                                ok_gc = True
                            Else
                                If ok_gc = True Then
                                    query &= " AND articoli.ef=False"
                                Else
                                    query &= " WHERE articoli.ef=False"
                                End If
                                ok_gc = True
                            End If

                            If obj.prima_spremitura = True Then
                                If ok_gc = True Then
                                    query &= " AND articoli.psp=true"
                                Else
                                    query &= " WHERE articoli.psp=true"
                                End If
                                ok_gc = True
                            Else
                                If ok_gc = True Then
                                    query &= " AND articoli.psp=False"
                                Else
                                    query &= " WHERE articoli.psp=False"
                                End If
                                ok_gc = True

                            End If
                            If obj.biologico = True Then
                                If ok_gc = True Then
                                    query &= " AND articoli.bio=true"
                                Else
                                    query &= " WHERE articoli.bio=true"
                                End If
                                ok_gc = True
                            Else
                                If ok_gc = True Then
                                    query &= " AND articoli.bio=False"
                                Else
                                    query &= " WHERE articoli.bio=False"
                                End If
                                ok_gc = True

                            End If
                            If obj.conto_terzi = True Then
                                If ok_gc = True Then
                                    query &= " AND articoli.ct=true"
                                Else
                                    query &= " WHERE articoli.ct=true"
                                End If
                                ok_gc = True
                            Else
                                If ok_gc = True Then
                                    query &= " AND articoli.ct=False"
                                Else
                                    query &= " WHERE articoli.ct=False"
                                End If
                                ok_gc = True

                            End If
                            If obj.in_conversione = True Then
                                If ok_gc = True Then
                                    query &= " AND articoli.incv=true"
                                Else
                                    query &= " WHERE articoli.incv=true"
                                End If
                                ok_gc = True
                            Else
                                If ok_gc = True Then
                                    query &= " AND articoli.incv=False"
                                Else
                                    query &= " WHERE articoli.incv=False"
                                End If
                                ok_gc = True

                            End If
                        End If
                        If obj.fk_cultivar > 0 Then
                            If ok_gc = True Then
                                query &= " AND articoli.fkcultivar=" & obj.fk_cultivar & ""
                            Else
                                query &= " WHERE articoli.fkcultivar=" & obj.fk_cultivar & ""
                            End If
                            ok_gc = True
                        End If

                        If obj.fk_fornitore > 0 Then
                            If ok_gc = True Then
                                query &= " AND lotti.fk_anagrafica=" & obj.fk_fornitore & ""
                            Else
                                query &= " WHERE lotti.fk_anagrafica=" & obj.fk_fornitore & ""
                            End If
                            ok_gc = True
                        End If

                        If obj.fk_imballo > 0 Then
                            If ok_gc = True Then
                                query &= " AND magazzino.fkimballo=" & obj.fk_imballo & ""
                            Else
                                query &= " WHERE magazzino.fkimballo=" & obj.fk_imballo & ""
                            End If
                            ok_gc = True
                        End If

                        If obj.codice_lotto <> "" Then
                            If ok_gc = False Then
                                query &= " WHERE codice_lotto LIKE @codice_lotto"
                            Else
                                query &= " AND codice_lotto LIKE @codice_lotto"
                            End If
                            Select Case tipo_di_voci
                                Case voci.iniziano
                                    function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, obj.codice_lotto & "%")
                                Case voci.contegono
                                    function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, "%" & obj.codice_lotto & "%")
                                Case voci.finiscono
                                    function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, "%" & obj.codice_lotto)
                            End Select
                            ok_gc = True
                        End If

                        query &= " GROUP BY idlotto,codice_lotto,data_creazione,dtscad,umsl,anagrafica.denominazione,articoli.descrizione,cultivar.descrizione_cultivar,annata1,imballi.descrizione_imballo,fondi.descrizione_fondo,fondi.particella,fkfondipend,dtdoclt,ndoclt,ntlt,magazzini.descrizione_magazzino,recipienti.codice,magazzino.fkimballo"
                        If obj.lotti_inferiori_zero = False Then
                            ' The fkimballo>0 term in both HAVING branches keeps only groups that
                            ' carry a packaging id.
                            query &= " HAVING SUM(carico)-SUM(scarico) >0 AND magazzino.fkimballo>0"
                        Else
                            query &= " HAVING SUM(carico)-SUM(scarico) <1 AND magazzino.fkimballo >0"

                        End If
                    End If

                End If


            End If

            ' Parameters were attached to serv_aperto while the text was built. Connection and
            ' text are set only now, once the query is complete.
            serv_aperto.Connection = connessione_aperta
            serv_aperto.CommandText = query
            rec_aperto = serv_aperto.ExecuteReader
            If rec_aperto.HasRows Then

                ' The list is created only when rows exist, so no match returns Nothing rather
                ' than an empty list.
                elenco_aperto = New List(Of tabella_lotti)
                While rec_aperto.Read()
                    Dim obj_aperto As New tabella_lotti

                    With obj_aperto

                        .id_lotto_indice = rec_aperto("idlotto").ToString

                        .codice_lotto = rec_aperto("codice_lotto").ToString
                        ' Keeps the bare code before the lines below extend codice_lotto with
                        ' supplier, field, parcel and storage text separated by vbCrLf. The plain
                        ' code therefore stays available after codice_lotto becomes multi-line
                        ' display text.
                        .codice_lotto_per_etichetta = .codice_lotto.ToString
                        .data_creazione = rec_aperto("data_creazione")
                        .data_scadenza = rec_aperto("dtscad")
                        .um = rec_aperto("umsl").ToString
                        .annata = rec_aperto("annata1").ToString
                        .descrizione_articolo = rec_aperto("art").ToString
                        .descrizione_cultivar = rec_aperto("cult").ToString
                        ' dsimb exists in the SELECT only in the two packaging modes, so it is
                        ' read only when one of them is active. Reading it in another mode would
                        ' throw, because the column is not in the result.
                        If obj.carica_lotti_non_associati = False Then
                            If obj.carica_per_confezioni = True Then
                                .descrizione_imballo = rec_aperto("dsimb").ToString
                                If .descrizione_imballo <> "" Then
                                    .descrizione_articolo &= vbCrLf & "Imballo: " & .descrizione_imballo
                                End If
                            Else
                                If obj.carica_per_imballi_generali = True Then
                                    .descrizione_imballo = rec_aperto("dsimb").ToString
                                    If .descrizione_imballo <> "" Then
                                        .descrizione_articolo &= vbCrLf & "Imballo: " & .descrizione_imballo
                                    End If

                                End If
                            End If
                        Else
                            .descrizione_imballo = ""
                        End If

                        ' Each non-empty description adds a labelled line. Example: code L23 with
                        ' supplier S1 and field F1 becomes L23, then Soggetto:S1, then Fondo:F1,
                        ' each on its own line.
                        If rec_aperto("dn_anag").ToString <> "" Then
                            .codice_lotto &= vbCrLf & "Soggetto:" & rec_aperto("dn_anag").ToString
                        End If

                        If rec_aperto("dsfnd").ToString <> "" Then
                            .codice_lotto &= vbCrLf & "Fondo:" & rec_aperto("dsfnd").ToString
                        End If

                        If rec_aperto("part").ToString <> "" Then
                            .codice_lotto &= vbCrLf & "Foglio/Particella:" & rec_aperto("part").ToString
                        End If

                        ' The storage lines appear only when the lot has a recipient code. A
                        ' warehouse description with no recipient adds nothing.
                        If rec_aperto("cdrc").ToString <> "" Then
                            .codice_lotto &= vbCrLf & "Magazzino: " & rec_aperto("dsmag").ToString
                            .codice_lotto &= vbCrLf & "Recipiente N°: " & rec_aperto("cdrc").ToString
                        End If
                        ' gc exists only in the first mode's complement without package counts,
                        ' that is the third and fourth modes. giacenza is read from it only there
                        ' and set to 0 otherwise; conf is handled the same way below.
                        If obj.carica_lotti_non_associati = False Then
                            If obj.carica_per_confezioni = False Then
                                If IsNumeric(rec_aperto("gc")) = True Then
                                    .giacenza = rec_aperto("gc")
                                Else
                                    .giacenza = 0
                                End If
                            Else
                                .giacenza = 0
                            End If
                        Else
                            .giacenza = 0
                        End If

                        If obj.carica_lotti_non_associati = False Then
                            If obj.carica_per_confezioni = True Then
                                ' Package counts are pieces, so um is overwritten with PZ for
                                ' every row in the package-count mode.
                                .um = "PZ"
                                If IsNumeric(rec_aperto("conf")) = True Then
                                    .confezioni = rec_aperto("conf")
                                Else
                                    .confezioni = 0
                                End If
                            Else
                                .confezioni = 0
                            End If
                        Else
                            .confezioni = 0
                        End If
                        If IsNumeric(rec_aperto("fkfondipend")) = True Then
                            .fk_fondi_pendenti = rec_aperto("fkfondipend")
                        Else
                            .fk_fondi_pendenti = 0
                        End If

                        If IsDate(rec_aperto("dtdoclt")) = True Then
                            .data_documento = rec_aperto("dtdoclt")
                        Else
                            .data_documento = Nothing
                        End If

                        .numero_documento = rec_aperto("ndoclt").ToString
                        .note = rec_aperto("ntlt").ToString
                        ' idimba is selected only in the two packaging modes, matching the
                        ' branches that read it here.
                        If obj.carica_lotti_non_associati = False Then
                            If obj.carica_per_confezioni = True Then
                                If IsNumeric(rec_aperto("idimba")) = True Then
                                    .fk_imballo = rec_aperto("idimba")
                                Else
                                    .fk_imballo = 0
                                End If
                            Else
                                If obj.carica_per_imballi_generali = True Then
                                    If IsNumeric(rec_aperto("idimba")) = True Then
                                        .fk_imballo = rec_aperto("idimba")
                                    Else
                                        .fk_imballo = 0
                                    End If
                                Else
                                    .fk_imballo = 0
                                End If
                            End If
                        Else
                            .fk_imballo = 0
                        End If

                    End With
                    elenco_aperto.Add(obj_aperto)
                    obj_aperto = Nothing

                End While
                elenco_record_22 = elenco_aperto
            End If
            rec_aperto.Close()
            rec_aperto = Nothing

            serv_aperto.Dispose()
            serv_aperto = Nothing
            connessione_aperta.Close()
            connessione_aperta.Dispose()
            connessione_aperta = Nothing

        Catch ex As Exception
            ' Shown for any failure after the connection opens. The caller then gets Nothing,
            ' exactly as with an empty result.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_record_22 = Nothing
            connessione_aperta.Close()
            connessione_aperta.Dispose()
            connessione_aperta = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Same idea as elenco_record_22, but the SELECT and FROM are assembled from pieces. There are
    ''' no solo_imballi or solo_grezzo filters, and peranno and colliperimballo options are added.
    ''' It does not normalise magazzino nulls first, and it adds the Magazzino and Recipiente lines
    ''' only when visualizza_magazzino is set. Returns Nothing when no row matches.
    ''' </summary>
    Public Function elenco_record_2(ByVal obj As tabella_lotti, ByVal tipo_di_voci As voci) As List(Of tabella_lotti)
        Dim rec_aperto As OleDbDataReader
        Dim elenco_aperto As List(Of tabella_lotti)
        Dim serv_aperto As OleDbCommand
        Dim connessione_aperta As OleDbConnection
        elenco_record_2 = Nothing
        connessione_aperta = New OleDbConnection
        connessione_aperta.ConnectionString = stringa_di_connesione
        connessione_aperta.Open()
        Try
            serv_aperto = New OleDbCommand
            If obj.carica_lotti_non_associati = True Then
                query = "SELECT DISTINCT idlotto,codice_lotto,data_creazione,dtscad,umsl,annata1,anagrafica.denominazione AS dn_anag,articoli.descrizione AS art,cultivar.descrizione_cultivar AS cult,fondi.descrizione_fondo AS dsfnd,fondi.particella AS part,fkfondipend,dtdoclt,ndoclt,ntlt,magazzini.descrizione_magazzino AS dsmag,recipienti.codice AS cdrc FROM (((((( lotti  LEFT JOIN magazzino  ON lotti.idlotto=magazzino.fk_lotto_confezionato) LEFT JOIN anagrafica  ON lotti.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN articoli  ON lotti.fk_articolo= articoli.id_prodotto) LEFT JOIN cultivar  ON articoli.fkcultivar=cultivar.id_cultivar) LEFT JOIN fondi  ON lotti.fkfondo_1=fondi.id_terreno) LEFT JOIN magazzini  ON lotti.fkmg=magazzini.id_magazzino) LEFT JOIN recipienti  ON lotti.fkrc=recipienti.idrecipiente"


            Else
                query = "SELECT idlotto,codice_lotto,data_creazione,dtscad,umsl,annata1,anagrafica.denominazione AS dn_anag,articoli.descrizione AS art,cultivar.descrizione_cultivar AS cult"

                ' dsimb and idimba join the select list whenever either packaging mode is on. The
                ' row mapping below reads them under the same conditions.
                If obj.carica_per_confezioni = True Or obj.carica_per_imballi_generali = True Then
                    query &= ",imballi.descrizione_imballo AS dsimb,magazzino.fkimballo AS idimba"
                End If

                ' When carica_per_confezioni and carica_per_imballi_generali are both set, only
                ' conf is selected. The package-count GROUP BY and HAVING below then apply.
                If obj.carica_per_confezioni = True Then
                    query &= ",SUM(caricoimb) - SUM(scaricoimb) AS conf"
                End If

                'nuova query
                If obj.carica_per_imballi_generali = True And obj.carica_per_confezioni = False Then
                    ' colliperimballo switches the per-packaging balance from carico/scarico to
                    ' collic/collis. Both go into the same gc alias, so the reading code does not
                    ' change.
                    If obj.colliperimballo = True Then
                        query &= ",SUM(collic)-SUM(collis) AS gc"
                    Else
                        query &= ",SUM(carico)-SUM(scarico) AS gc"
                    End If
                End If
                ' With neither packaging mode on, gc is always carico minus scarico, whatever
                ' colliperimballo says.
                If obj.carica_per_imballi_generali = False And obj.carica_per_confezioni = False Then
                    query &= ",SUM(carico)-SUM(scarico) AS gc"
                End If

                query &= ",fondi.descrizione_fondo AS dsfnd,fondi.particella AS part,fkfondipend,dtdoclt,ndoclt,ntlt,magazzini.descrizione_magazzino AS dsmag,recipienti.codice AS cdrc"


                ' The nested-join syntax needs one opening parenthesis fewer than the number of
                ' joins, because every join except the last closes one. Eight joins with imballi
                ' need seven; seven joins without it need six.
                If obj.carica_per_confezioni = True Or obj.carica_per_imballi_generali = True Then
                    query &= " FROM ((((((( lotti "
                Else
                    query &= " FROM (((((( lotti "

                End If

                query &= " LEFT JOIN magazzino  ON lotti.idlotto=magazzino.fk_lotto_confezionato) LEFT JOIN anagrafica  ON lotti.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN articoli  ON lotti.fk_articolo= articoli.id_prodotto) LEFT JOIN cultivar  ON articoli.fkcultivar=cultivar.id_cultivar)"

                If obj.carica_per_confezioni = True Or obj.carica_per_imballi_generali = True Then
                    query &= " LEFT JOIN imballi  ON magazzino.fkimballo=imballi.id_imballo)"
                End If

                query &= " LEFT JOIN fondi  ON lotti.fkfondo_1=fondi.id_terreno) LEFT JOIN magazzini  ON lotti.fkmg=magazzini.id_magazzino) LEFT JOIN recipienti  ON lotti.fkrc=recipienti.idrecipiente"
            End If

            Dim dtgc As Date = obj.data_giacenza
            Dim ok_gc As Boolean = False

            ' The filters below are shared by all modes in this method. In the unaggregated mode
            ' as well, this date condition on magazzino rows drops lots with no movement.
            If obj.attiva_ricerca_per_giacenza = True Then
                query &= " WHERE data_operazione<= #" & dtgc.ToString("MM/dd/yyyy HH:mm") & "#"
                ok_gc = True
            End If

            If obj.annata <> "" Then
                If ok_gc = True Then
                    query &= " AND lotti.annata1=@annata1"
                Else
                    query &= " WHERE lotti.annata1=@annata1"
                End If
                function_dll.aggiungi_parametro(serv_aperto, "@annata1", OleDbType.VarChar, obj.annata)
                ok_gc = True
            End If


            If obj.fk_registro > 0 Then
                If ok_gc = True Then
                    query &= " AND articoli.fkregistro=" & obj.fk_registro & ""
                Else
                    query &= " WHERE articoli.fkregistro=" & obj.fk_registro & ""
                End If
                ok_gc = True
            End If
            If obj.fk_articolo > 0 Then
                If ok_gc = True Then
                    query &= " AND articoli.id_prodotto=" & obj.fk_articolo & ""
                Else
                    query &= " WHERE articoli.id_prodotto=" & obj.fk_articolo & ""
                End If
                ok_gc = True
            End If
            ' peranno filters movement rows by their own anno column against obj.anno. The value
            ' is concatenated as it is, so an anno of 0 filters for 0 literally.
            If obj.peranno = True Then
                If ok_gc = True Then
                    query &= " AND magazzino.anno=" & obj.anno & ""
                Else
                    query &= " WHERE magazzino.anno=" & obj.anno & ""
                End If
                ok_gc = True
            End If

            If obj.barcode_articolo <> "" Then
                If ok_gc = True Then
                    query &= " AND articoli.barcode=@articoli.barcode"
                    function_dll.aggiungi_parametro(serv_aperto, "@articoli.barcode", OleDbType.VarChar, obj.barcode_articolo)
                Else
                    query &= " WHERE articoli.barcode=@articoli.barcode"
                    function_dll.aggiungi_parametro(serv_aperto, "@articoli.barcode", OleDbType.VarChar, obj.barcode_articolo)

                End If
                ok_gc = True
            End If

            If obj.fk_categoria_sian > 0 Then
                If ok_gc = True Then
                    query &= " AND articoli.fk_idcatsian=" & obj.fk_categoria_sian & ""
                Else
                    query &= " WHERE articoli.fk_idcatsian=" & obj.fk_categoria_sian & ""
                End If
                ok_gc = True
            End If
            If obj.fk_origine_sian > 0 Then
                If ok_gc = True Then
                    query &= " AND articoli.fk_idorsian=" & obj.fk_origine_sian & ""
                Else
                    query &= " WHERE articoli.fk_idorsian=" & obj.fk_origine_sian & ""
                End If
                ok_gc = True
            End If
            If obj.origine_specifica <> "" Then
                If ok_gc = True Then
                    query &= " AND articoli.dsorsp=@dsorsp"
                Else
                    query &= " WHERE articoli.dsorsp=@dsorsp"
                End If
                function_dll.aggiungi_parametro(serv_aperto, "@dsorsp", OleDbType.VarChar, obj.origine_specifica)
                ok_gc = True
            End If
            If obj.lavorazione = True Then
                If obj.estratto_a_freddo = True Then
                    If ok_gc = True Then
                        query &= " AND articoli.ef=true"
                    Else
                        query &= " WHERE articoli.ef=true"
                    End If
                    ok_gc = True
                Else
                    If ok_gc = True Then
                        query &= " AND articoli.ef=False"
                    Else
                        query &= " WHERE articoli.ef=False"
                    End If
                    ok_gc = True
                End If

                If obj.prima_spremitura = True Then
                    If ok_gc = True Then
                        query &= " AND articoli.psp=true"
                    Else
                        query &= " WHERE articoli.psp=true"
                    End If
                    ok_gc = True
                Else
                    If ok_gc = True Then
                        query &= " AND articoli.psp=False"
                    Else
                        query &= " WHERE articoli.psp=False"
                    End If
                    ok_gc = True

                End If
                If obj.biologico = True Then
                    If ok_gc = True Then
                        query &= " AND articoli.bio=true"
                    Else
                        query &= " WHERE articoli.bio=true"
                    End If
                    ok_gc = True
                Else
                    If ok_gc = True Then
                        query &= " AND articoli.bio=False"
                    Else
                        query &= " WHERE articoli.bio=False"
                    End If
                    ok_gc = True

                End If
                If obj.conto_terzi = True Then
                    If ok_gc = True Then
                        query &= " AND articoli.ct=true"
                    Else
                        query &= " WHERE articoli.ct=true"
                    End If
                    ok_gc = True
                Else
                    If ok_gc = True Then
                        query &= " AND articoli.ct=False"
                    Else
                        query &= " WHERE articoli.ct=False"
                    End If
                    ok_gc = True

                End If
                If obj.in_conversione = True Then
                    If ok_gc = True Then
                        query &= " AND articoli.incv=true"
                    Else
                        query &= " WHERE articoli.incv=true"
                    End If
                    ok_gc = True
                Else
                    If ok_gc = True Then
                        query &= " AND articoli.incv=False"
                    Else
                        query &= " WHERE articoli.incv=False"
                    End If
                    ok_gc = True

                End If
            End If
            If obj.fk_cultivar > 0 Then
                If ok_gc = True Then
                    query &= " AND articoli.fkcultivar=" & obj.fk_cultivar & ""
                Else
                    query &= " WHERE articoli.fkcultivar=" & obj.fk_cultivar & ""
                End If
                ok_gc = True
            End If

            If obj.fk_fornitore > 0 Then
                If ok_gc = True Then
                    query &= " AND lotti.fk_anagrafica=" & obj.fk_fornitore & ""
                Else
                    query &= " WHERE lotti.fk_anagrafica=" & obj.fk_fornitore & ""
                End If
                ok_gc = True
            End If

            ' Applied in every mode here, including the unaggregated one and the plain stock mode.
            ' In those modes it still narrows the magazzino rows even though imballi is not
            ' joined.
            If obj.fk_imballo > 0 Then
                If ok_gc = True Then
                    query &= " AND magazzino.fkimballo=" & obj.fk_imballo & ""
                Else
                    query &= " WHERE magazzino.fkimballo=" & obj.fk_imballo & ""
                End If
                ok_gc = True
            End If
            If obj.codice_lotto <> "" Then
                If ok_gc = False Then
                    query &= " WHERE codice_lotto LIKE @codice_lotto"
                Else
                    query &= " AND codice_lotto LIKE @codice_lotto"
                End If
                Select Case tipo_di_voci
                    Case voci.iniziano
                        function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, obj.codice_lotto & "%")
                    Case voci.contegono
                        function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, "%" & obj.codice_lotto & "%")
                    Case voci.finiscono
                        function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, "%" & obj.codice_lotto)
                End Select
                ok_gc = True
            End If

            ' The unaggregated mode gets no GROUP BY or HAVING; DISTINCT alone shapes its rows.
            If obj.carica_lotti_non_associati = False Then
                If obj.carica_per_confezioni = True Then
                    query &= " GROUP BY idlotto,codice_lotto,data_creazione,dtscad,umsl,anagrafica.denominazione,articoli.descrizione,cultivar.descrizione_cultivar,annata1,imballi.descrizione_imballo,fondi.descrizione_fondo,fondi.particella,fkfondipend,dtdoclt,ndoclt,ntlt,magazzini.descrizione_magazzino,recipienti.codice,magazzino.fkimballo"
                    If obj.lotti_inferiori_zero = False Then
                        query &= " HAVING SUM(caricoimb)-SUM(scaricoimb) >0 AND magazzino.fkimballo>0"
                    Else
                        query &= " HAVING SUM(caricoimb)-SUM(scaricoimb) <1 AND magazzino.fkimballo >0"

                    End If
                End If

                ' Per-packaging stock mode. HAVING repeats the balance expression chosen for gc,
                ' so the collic/collis choice governs both the listed value and the threshold.
                If obj.carica_per_confezioni = False And obj.carica_per_imballi_generali = True Then
                    query &= " GROUP BY idlotto,codice_lotto,data_creazione,dtscad,umsl,anagrafica.denominazione,articoli.descrizione,cultivar.descrizione_cultivar,annata1,imballi.descrizione_imballo,fondi.descrizione_fondo,fondi.particella,fkfondipend,dtdoclt,ndoclt,ntlt,magazzini.descrizione_magazzino,recipienti.codice,magazzino.fkimballo"
                    If obj.lotti_inferiori_zero = False Then
                        If obj.colliperimballo = True Then
                            query &= " HAVING SUM(collic)-SUM(collis) >0 AND magazzino.fkimballo>0"
                        Else
                            query &= " HAVING SUM(carico)-SUM(scarico) >0 AND magazzino.fkimballo>0"
                        End If
                    Else
                        If obj.colliperimballo = True Then
                            query &= " HAVING SUM(collic)-SUM(collis) <1 AND magazzino.fkimballo >0"
                        Else
                            query &= " HAVING SUM(carico)-SUM(scarico) <1 AND magazzino.fkimballo >0"
                        End If
                    End If
                End If
                ' Plain stock mode groups without fkimballo, so all movements of a lot are summed
                ' into one row.
                If obj.carica_per_confezioni = False And obj.carica_per_imballi_generali = False Then
                    query &= " GROUP BY idlotto,codice_lotto,data_creazione,dtscad,umsl,anagrafica.denominazione,articoli.descrizione,cultivar.descrizione_cultivar,annata1,fondi.descrizione_fondo,fondi.particella,fkfondipend,dtdoclt,ndoclt,ntlt,magazzini.descrizione_magazzino,recipienti.codice"
                    If obj.lotti_inferiori_zero = False Then
                        query &= " HAVING SUM(carico)-SUM(scarico) >0"
                    Else
                        query &= " HAVING SUM(carico)-SUM(scarico) <1"

                    End If
                End If
            End If
            serv_aperto.Connection = connessione_aperta
            serv_aperto.CommandText = query
            rec_aperto = serv_aperto.ExecuteReader
            If rec_aperto.HasRows Then


                elenco_aperto = New List(Of tabella_lotti)
                While rec_aperto.Read()
                    Dim obj_aperto As New tabella_lotti

                    With obj_aperto

                        .id_lotto_indice = rec_aperto("idlotto").ToString

                        .codice_lotto = rec_aperto("codice_lotto").ToString
                        .codice_lotto_per_etichetta = .codice_lotto.ToString
                        .data_creazione = rec_aperto("data_creazione")
                        .data_scadenza = rec_aperto("dtscad")
                        .um = rec_aperto("umsl").ToString
                        .annata = rec_aperto("annata1").ToString
                        .descrizione_articolo = rec_aperto("art").ToString
                        .descrizione_cultivar = rec_aperto("cult").ToString
                        If obj.carica_lotti_non_associati = False Then
                            If obj.carica_per_confezioni = True Then
                                .descrizione_imballo = rec_aperto("dsimb").ToString
                                If .descrizione_imballo <> "" Then
                                    .descrizione_articolo &= vbCrLf & "Imballo: " & .descrizione_imballo
                                End If
                            Else
                                If obj.carica_per_imballi_generali = True Then
                                    .descrizione_imballo = rec_aperto("dsimb").ToString
                                    If .descrizione_imballo <> "" Then
                                        .descrizione_articolo &= vbCrLf & "Imballo: " & .descrizione_imballo
                                    End If

                                End If
                            End If
                        Else
                            .descrizione_imballo = ""
                        End If

                        If rec_aperto("dn_anag").ToString <> "" Then
                            .codice_lotto &= vbCrLf & "Soggetto:" & rec_aperto("dn_anag").ToString
                        End If

                        If rec_aperto("dsfnd").ToString <> "" Then
                            .codice_lotto &= vbCrLf & "Fondo:" & rec_aperto("dsfnd").ToString
                        End If

                        If rec_aperto("part").ToString <> "" Then
                            .codice_lotto &= vbCrLf & "Foglio/Particella:" & rec_aperto("part").ToString
                        End If

                        ' Both storage lines depend on the recipient code, so a warehouse
                        ' description without a recipient shows nothing even when
                        ' visualizza_magazzino is set.
                        If obj.visualizza_magazzino = True Then
                            If rec_aperto("cdrc").ToString <> "" Then
                                .codice_lotto &= vbCrLf & "Magazzino: " & rec_aperto("dsmag").ToString


                            End If

                            If rec_aperto("cdrc").ToString <> "" Then
                                .codice_lotto &= vbCrLf & "Recipiente N°: " & rec_aperto("cdrc").ToString

                            End If
                        End If


                        If obj.carica_lotti_non_associati = False Then
                            If obj.carica_per_confezioni = False Then
                                If IsNumeric(rec_aperto("gc")) = True Then
                                    .giacenza = rec_aperto("gc")
                                Else
                                    .giacenza = 0
                                End If
                            Else
                                .giacenza = 0
                            End If
                        Else
                            .giacenza = 0
                        End If

                        If obj.carica_lotti_non_associati = False Then
                            ' colliperimballo on its own also switches um to PZ, since gc then
                            ' comes from collic/collis.
                            If obj.colliperimballo = True Then
                                .um = "PZ"
                            End If
                            If obj.carica_per_confezioni = True Then
                                .um = "PZ"
                                If IsNumeric(rec_aperto("conf")) = True Then
                                    .confezioni = rec_aperto("conf")
                                Else
                                    .confezioni = 0
                                End If
                            Else
                                .confezioni = 0
                            End If
                        Else
                            .confezioni = 0
                        End If
                        If IsNumeric(rec_aperto("fkfondipend")) = True Then
                            .fk_fondi_pendenti = rec_aperto("fkfondipend")
                        Else
                            .fk_fondi_pendenti = 0
                        End If

                        If IsDate(rec_aperto("dtdoclt")) = True Then
                            .data_documento = rec_aperto("dtdoclt")
                        Else
                            .data_documento = Nothing
                        End If

                        .numero_documento = rec_aperto("ndoclt").ToString
                        .note = rec_aperto("ntlt").ToString
                        If obj.carica_lotti_non_associati = False Then
                            If obj.carica_per_confezioni = True Then
                                If IsNumeric(rec_aperto("idimba")) = True Then
                                    .fk_imballo = rec_aperto("idimba")
                                Else
                                    .fk_imballo = 0
                                End If
                            Else
                                If obj.carica_per_imballi_generali = True Then
                                    If IsNumeric(rec_aperto("idimba")) = True Then
                                        .fk_imballo = rec_aperto("idimba")
                                    Else
                                        .fk_imballo = 0
                                    End If
                                Else
                                    .fk_imballo = 0
                                End If
                            End If
                        Else
                            .fk_imballo = 0
                        End If

                    End With
                    elenco_aperto.Add(obj_aperto)
                    obj_aperto = Nothing

                End While
                elenco_record_2 = elenco_aperto
            End If
            rec_aperto.Close()
            rec_aperto = Nothing
            serv_aperto.Dispose()
            serv_aperto = Nothing
            connessione_aperta.Close()
            connessione_aperta.Dispose()
            connessione_aperta = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_record_2 = Nothing
            connessione_aperta.Close()
            connessione_aperta.Dispose()
            connessione_aperta = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Loads one lot by exact codice_lotto with article, cultivar, supplier, packaging and field
    ''' descriptions. Only the first row read is used. Returns Nothing when the code is not found or
    ''' on error. Unlike dettagli_record, it leaves the document, warehouse and recipient fields
    ''' unset.
    ''' </summary>
    Public Function dettagli_record_per_codice_lotto(ByVal cdlt As String) As tabella_lotti
        Dim rec_aperto As OleDbDataReader
        Dim obj_aperto As tabella_lotti
        Dim connessione_aperta As OleDbConnection
        dettagli_record_per_codice_lotto = Nothing
        connessione_aperta = New OleDbConnection
        connessione_aperta.ConnectionString = stringa_di_connesione

        connessione_aperta.Open()
        Try
            ' The lot's own fkimballo_1 drives the imballi join here, whereas the list methods
            ' join imballi through magazzino.fkimballo.
            query = "SELECT idlotto,codice_lotto,data_creazione,fk_articolo,articoli.descrizione AS ds_prod,articoli.fkcultivar AS fkcult,lotti.fk_anagrafica AS fkanag,anagrafica.denominazione AS dn_anag,anno,dtscad,noop,annata1,umsl,cultivar.descrizione_cultivar AS dscult,fkimballo_1,imballi.descrizione_imballo AS dsimb,fkfondo_1,fondi.descrizione_fondo AS dsfnd,fondi.particella AS part,fkfondipend FROM ((((lotti  LEFT JOIN articoli ON lotti.fk_articolo=articoli.id_prodotto) LEFT JOIN anagrafica ON lotti.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN cultivar ON cultivar.id_cultivar=articoli.fkcultivar) LEFT JOIN imballi  ON lotti.fkimballo_1=imballi.id_imballo) LEFT JOIN fondi  ON lotti.fkfondo_1=fondi.id_terreno WHERE codice_lotto=@codice_lotto"
            Dim servcl As New OleDbCommand
            function_dll.aggiungi_parametro(servcl, "@codice_lotto", OleDbType.VarChar, cdlt)
            servcl.Connection = connessione_aperta
            servcl.CommandText = query
            rec_aperto = servcl.ExecuteReader
            If rec_aperto.HasRows Then
                rec_aperto.Read()
                obj_aperto = New tabella_lotti
                With obj_aperto
                    .id_lotto_indice = rec_aperto("idlotto")
                    .codice_lotto = rec_aperto("codice_lotto").ToString
                    .data_creazione = rec_aperto("data_creazione")
                    .fk_articolo = rec_aperto("fk_articolo")
                    .descrizione_articolo = rec_aperto("ds_prod").ToString
                    .descrizione_cultivar = rec_aperto("dscult").ToString
                    ' fkcult comes through an outer join on articoli. A lot without an article, or
                    ' whose article has no cultivar, gives NULL, which is mapped to 0.
                    If IsNumeric(rec_aperto("fkcult")) = True Then
                        .fk_cultivar = rec_aperto("fkcult")
                    Else
                        .fk_cultivar = 0
                    End If
                    .fk_fornitore = rec_aperto("fkanag")
                    .denominazione_fornitore = rec_aperto("dn_anag").ToString
                    .anno = rec_aperto("anno")
                    If IsDate(rec_aperto("dtscad")) = True Then
                        .data_scadenza = rec_aperto("dtscad")
                    Else
                        .data_scadenza = Nothing
                    End If
                    .numero_operazione = rec_aperto("noop")
                    .annata = rec_aperto("annata1").ToString
                    .um = rec_aperto("umsl").ToString
                    If IsNumeric(rec_aperto("fkimballo_1")) = True Then
                        .fk_imballo = rec_aperto("fkimballo_1")
                    Else
                        .fk_imballo = 0
                    End If
                    .descrizione_imballo = rec_aperto("dsimb").ToString
                    ' The field description and particella are filled only when the lot has a
                    ' numeric fkfondo_1. descrizione_fondo gains a Foglio/Particella line, while
                    ' particella keeps the bare value.
                    If IsNumeric(rec_aperto("fkfondo_1")) = True Then
                        .fkfondo_1 = rec_aperto("fkfondo_1")
                        .descrizione_fondo = rec_aperto("dsfnd").ToString
                        If rec_aperto("part").ToString <> "" Then
                            .descrizione_fondo &= vbCrLf & "Foglio/Particella:" & rec_aperto("part").ToString
                        End If
                        .particella = rec_aperto("part").ToString
                    Else
                        .fkfondo_1 = 0
                    End If
                    If IsNumeric(rec_aperto("fkfondipend")) = True Then
                        .fk_fondi_pendenti = rec_aperto("fkfondipend")
                    Else
                        .fk_fondi_pendenti = 0
                    End If
                End With
                ' Any further rows with the same code are ignored. In a table made by
                ' crea_tabella, codice_lotto is UNIQUE, so at most one row exists.
                dettagli_record_per_codice_lotto = obj_aperto
                obj_aperto = Nothing
            End If
            rec_aperto.Close()
            rec_aperto = Nothing
            servcl.Dispose()
            servcl = Nothing
            connessione_aperta.Close()
            connessione_aperta.Dispose()
            connessione_aperta = Nothing
        Catch ex As Exception
            connessione_aperta.Close()
            connessione_aperta.Dispose()
            connessione_aperta = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_per_codice_lotto = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Loads the full editable record for obj.id_lotto_indice, including the document, warehouse
    ''' and recipient fields that aggiornamento_record writes. Only the index is taken from the
    ''' argument. A new object is returned, or Nothing when the index is absent or an error occurs.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_lotti) As tabella_lotti
        Dim rec_aperto As OleDbDataReader
        Dim obj_aperto As tabella_lotti
        Dim connessione_aperta As OleDbConnection
        dettagli_record = Nothing
        connessione_aperta = New OleDbConnection
        connessione_aperta.ConnectionString = stringa_di_connesione

        connessione_aperta.Open()
        Try
            query = "SELECT idlotto,codice_lotto,data_creazione,fk_articolo,articoli.descrizione AS ds_prod,articoli.fkcultivar AS fkcult,lotti.fk_anagrafica AS fkanag,anagrafica.denominazione AS dn_anag,anno,dtscad,noop,annata1,umsl,cultivar.descrizione_cultivar AS dscult,fkimballo_1,imballi.descrizione_imballo AS dsimb,fkfondo_1,fondi.descrizione_fondo AS dsfnd,fondi.particella AS part,fkfondipend,dtdoclt,ndoclt,ntlt,fkrc,fkmg,magazzini.descrizione_magazzino AS dsmag,recipienti.codice AS cdrc FROM (((((( lotti  LEFT JOIN articoli ON lotti.fk_articolo=articoli.id_prodotto) LEFT JOIN anagrafica ON lotti.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN cultivar ON cultivar.id_cultivar=articoli.fkcultivar) LEFT JOIN imballi  ON lotti.fkimballo_1=imballi.id_imballo) LEFT JOIN fondi  ON lotti.fkfondo_1=fondi.id_terreno) LEFT JOIN magazzini  ON lotti.fkmg=magazzini.id_magazzino) LEFT JOIN recipienti  ON lotti.fkrc=recipienti.idrecipiente WHERE idlotto=@idlotto"
            Dim servcl As New OleDbCommand
            function_dll.aggiungi_parametro(servcl, "@idlotto", OleDbType.Integer, obj.id_lotto_indice)
            servcl.Connection = connessione_aperta
            servcl.CommandText = query
            rec_aperto = servcl.ExecuteReader
            If rec_aperto.HasRows Then
                rec_aperto.Read()
                obj_aperto = New tabella_lotti
                With obj_aperto
                    .id_lotto_indice = rec_aperto("idlotto")
                    .codice_lotto = rec_aperto("codice_lotto").ToString
                    .data_creazione = rec_aperto("data_creazione")
                    .fk_articolo = rec_aperto("fk_articolo")
                    If IsNumeric(rec_aperto("fkcult")) = True Then
                        .fk_cultivar = rec_aperto("fkcult")
                    Else
                        .fk_cultivar = 0
                    End If
                    .descrizione_articolo = rec_aperto("ds_prod").ToString
                    .descrizione_cultivar = rec_aperto("dscult").ToString
                    .fk_fornitore = rec_aperto("fkanag")
                    .denominazione_fornitore = rec_aperto("dn_anag").ToString
                    .anno = rec_aperto("anno")
                    If IsDate(rec_aperto("dtscad")) = True Then
                        .data_scadenza = rec_aperto("dtscad")
                    Else
                        .data_scadenza = Nothing
                    End If
                    .numero_operazione = rec_aperto("noop")
                    .annata = rec_aperto("annata1").ToString
                    .um = rec_aperto("umsl").ToString
                    If IsNumeric(rec_aperto("fkimballo_1")) = True Then
                        .fk_imballo = rec_aperto("fkimballo_1")
                    Else
                        .fk_imballo = 0
                    End If
                    .descrizione_imballo = rec_aperto("dsimb").ToString
                    If IsNumeric(rec_aperto("fkfondo_1")) = True Then
                        .fkfondo_1 = rec_aperto("fkfondo_1")
                        .descrizione_fondo = rec_aperto("dsfnd").ToString
                        If rec_aperto("part").ToString <> "" Then
                            .descrizione_fondo &= vbCrLf & "Foglio/Particella:" & rec_aperto("part").ToString
                        End If
                        .particella = rec_aperto("part").ToString
                    Else
                        .fkfondo_1 = 0
                    End If
                    If IsNumeric(rec_aperto("fkfondipend")) = True Then
                        .fk_fondi_pendenti = rec_aperto("fkfondipend")
                    Else
                        .fk_fondi_pendenti = 0
                    End If

                    If IsDate(rec_aperto("dtdoclt")) = True Then
                        .data_documento = rec_aperto("dtdoclt")
                    Else
                        .data_documento = Nothing
                    End If

                    .numero_documento = rec_aperto("ndoclt").ToString
                    .note = rec_aperto("ntlt").ToString
                    ' fkmg and fkrc may be NULL for lots with no warehouse or recipient; IsNumeric
                    ' maps those to 0.
                    If IsNumeric(rec_aperto("fkmg")) = True Then
                        .fk_magazzino = rec_aperto("fkmg")
                    Else
                        .fk_magazzino = 0
                    End If
                    If IsNumeric(rec_aperto("fkrc")) = True Then
                        .fk_recipiente = rec_aperto("fkrc")
                    Else
                        .fk_recipiente = 0
                    End If
                    .descrizione_magazzino = rec_aperto("dsmag").ToString
                    .descrizione_recipiente = rec_aperto("cdrc").ToString
                End With
                dettagli_record = obj_aperto
                obj_aperto = Nothing
            End If
            rec_aperto.Close()
            rec_aperto = Nothing
            servcl.Dispose()
            servcl = Nothing
            connessione_aperta.Close()
            connessione_aperta.Dispose()
            connessione_aperta = Nothing
        Catch ex As Exception
            connessione_aperta.Close()
            connessione_aperta.Dispose()
            connessione_aperta = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_record = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Issues the next number from a counter row in the indici table. It reads numeroindice from
    ''' the row with idindice 27, adds 1, writes the result back and commits, all in one
    ''' transaction. Example: a stored 41 is updated to 42, and 42 is returned. Returns -1 on any
    ''' failure after the connection opens.
    ''' </summary>
    Public Function contatore_record(ByVal anno As Integer) As Integer


        Dim transact As OleDbTransaction = Nothing


        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()

        Try
            contatore_record = -1
            transact = conn.BeginTransaction
            Dim serv_leggi As New OleDbCommand
            ' Reading and updating in the same transaction makes the increment a single unit. If
            ' the UPDATE fails, Rollback keeps the old value, so no number is used up.
            query = "SELECT * FROM indici WHERE idindice=27"
            serv_leggi.Connection = conn
            serv_leggi.CommandText = query
            serv_leggi.Transaction = transact
            Dim rec As OleDbDataReader
            rec = serv_leggi.ExecuteReader
            Dim numero_nuovo As Integer = 0
            ' If no row has idindice 27, reading numeroindice throws, and the Catch returns -1.
            rec.Read()
            numero_nuovo = rec("numeroindice")

            numero_nuovo += 1
            rec.Close()
            rec = Nothing

            Dim serv_scrivi As New OleDbCommand
            ' The new value is concatenated as an integer literal, so this statement takes no
            ' parameters.
            query = "UPDATE indici SET numeroindice=" & numero_nuovo & " WHERE idindice=27"
            serv_scrivi.Connection = conn
            serv_scrivi.CommandText = query
            serv_scrivi.Transaction = transact
            serv_scrivi.ExecuteNonQuery()

            serv_leggi.Dispose()
            serv_leggi = Nothing
            serv_scrivi.Dispose()
            serv_scrivi = Nothing
            ' Commit comes after both commands are disposed; the pending change belongs to the
            ' transaction, not to the commands.
            transact.Commit()
            transact.Dispose()
            transact = Nothing

            conn.Dispose()
            conn.Close()
            conn = Nothing
            contatore_record = numero_nuovo

        Catch ex As Exception


            transact.Rollback()
            transact.Dispose()
            transact = Nothing

            conn.Dispose()
            conn.Close()
            conn = Nothing

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            contatore_record = -1
        End Try
    End Function
    ''' <summary>
    ''' Proposes the next operation number for a creation date: the highest noop among lots created
    ''' on that date plus one, or 1 when there is none. Example: noop values 1, 2 and 4 on that date
    ''' give 5. It only reads, so two calls before an insert return the same number; the transaction
    ''' commits with nothing written.
    ''' </summary>
    Public Function contatore_numero_operazione(ByVal data_operazione As Date) As Integer


        Dim transact As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()

        Try
            contatore_numero_operazione = -1
            transact = conn.BeginTransaction
            Dim serv_max As New OleDbCommand
            ' The match compares the full stored data_creazione, time included. Lots stamped at a
            ' different time on the same day are not considered.
            query = "SELECT TOP 1 noop FROM lotti WHERE data_creazione=@data_creazione ORDER BY noop DESC"
            serv_max.Connection = conn
            ' The parameter name differs from the placeholder, but OleDb binds by position, so
            ' this single value fills @data_creazione.
            function_dll.aggiungi_parametro(serv_max, "@data_operazione", OleDbType.Date, data_operazione)
            serv_max.CommandText = query
            serv_max.Transaction = transact
            Dim numero_nuovo As Integer = serv_max.ExecuteScalar()

            ' ExecuteScalar returns Nothing when no row matches, which converts to 0 in the
            ' Integer; comparing with Nothing tests for 0. So no match and a highest noop of 0
            ' both give 1.
            If numero_nuovo = Nothing Then
                numero_nuovo = 1
            Else
                numero_nuovo = numero_nuovo + 1
            End If

            serv_max.Dispose()
            serv_max = Nothing

            transact.Commit()
            transact.Dispose()
            transact = Nothing

            conn.Dispose()
            conn.Close()
            conn = Nothing
            contatore_numero_operazione = numero_nuovo

        Catch ex As Exception


            transact.Rollback()
            transact.Dispose()
            transact = Nothing

            conn.Dispose()
            conn.Close()
            conn = Nothing

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            contatore_numero_operazione = -1
        End Try
    End Function

    ''' <summary>
    ''' Lists lots through their load movements: one row per lot and per distinct combination of the
    ''' grouped movement fields, including the carico value itself. Descriptions come through
    ''' magazzino's own article, cultivar, supplier and field keys rather than the lot's. Packaging
    ''' filters use lotti.fkimballo_1. Returns Nothing when nothing matches.
    ''' </summary>
    Public Function elenco_record_3(ByVal obj As tabella_lotti, ByVal tipo_di_voci As voci) As List(Of tabella_lotti)
        Dim rec_aperto As OleDbDataReader
        Dim elenco_aperto As List(Of tabella_lotti)
        Dim serv_aperto As OleDbCommand
        Dim connessione_aperta As OleDbConnection
        elenco_record_3 = Nothing
        connessione_aperta = New OleDbConnection
        connessione_aperta.ConnectionString = stringa_di_connesione
        connessione_aperta.Open()
        Try
            'query per cercare i lotti presenti nel magazzino confezione
            query = "SELECT idlotto,codice_lotto,data_creazione,dtscad,umsl,anagrafica.denominazione AS dn_anag,SUM(carico) - SUM(scarico) AS gc,articoli.descrizione AS art,cultivar.descrizione_cultivar AS cult,imballi.descrizione_imballo AS dsimb,fondi.descrizione_fondo AS dsfnd,fondi.particella AS part,annata,magazzino.fk_articolo,magazzino.fk_cultivar,magazzino.fk_anagrafica,magazzino.fkfd,magazzino.fkimballo,carico,dtdoclt,ndoclt,ntlt FROM (((((lotti  LEFT JOIN magazzino  ON lotti.idlotto=magazzino.fk_lotto_confezionato) LEFT JOIN anagrafica  ON magazzino.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN articoli  ON magazzino.fk_articolo=articoli.id_prodotto) LEFT JOIN cultivar  ON magazzino.fk_cultivar=cultivar.id_cultivar) LEFT JOIN imballi  ON magazzino.fkimballo=imballi.id_imballo) LEFT JOIN fondi  ON magazzino.fkfd=fondi.id_terreno"

            Dim dtgc As Date = obj.data_giacenza
            Dim ok_gc As Boolean = False

            If obj.attiva_ricerca_per_giacenza = True Then
                ' The cutoff has no time part, so it stands for midnight at the start of that day.
                ' A movement stamped 15:00 on the same day is later than the cutoff and is left
                ' out.
                query &= " WHERE data_operazione<= #" & dtgc.ToString("MM/dd/yyyy") & "#"
                ok_gc = True
            End If

            ' Created after the date clause because the date is literal text and needs no
            ' parameter. Every parameter of this query is added from here on.
            serv_aperto = New OleDbCommand
            If obj.annata <> "" Then
                If ok_gc = True Then
                    query &= " AND lotti.annata1=@annata1"
                Else
                    query &= " WHERE lotti.annata1=@annata1"
                End If
                function_dll.aggiungi_parametro(serv_aperto, "@annata1", OleDbType.VarChar, obj.annata)
                ok_gc = True
            End If

            ' Packaging filters here test the lot's fkimballo_1, not the movement's fkimballo as
            ' elenco_record_22 does.
            If obj.solo_imballi = True Then
                If ok_gc = True Then
                    query &= " AND lotti.fkimballo_1>0"
                Else
                    query &= " WHERE lotti.fkimballo_1>0"
                End If
                ok_gc = True
            End If
            If obj.solo_grezzo = True Then
                If ok_gc = True Then
                    query &= " AND (lotti.fkimballo_1=0 Or lotti.fkimballo_1 IS NULL)"
                Else
                    query &= " WHERE (lotti.fkimballo_1=0 Or lotti.fkimballo_1 IS NULL)"
                End If
                ok_gc = True
            End If

            If obj.fk_registro > 0 Then
                If ok_gc = True Then
                    query &= " AND articoli.fkregistro=" & obj.fk_registro & ""
                Else
                    query &= " WHERE articoli.fkregistro=" & obj.fk_registro & ""
                End If
                ok_gc = True
            End If
            If obj.fk_articolo > 0 Then
                If ok_gc = True Then
                    query &= " AND articoli.id_prodotto=" & obj.fk_articolo & ""
                Else
                    query &= " WHERE articoli.id_prodotto=" & obj.fk_articolo & ""
                End If
                ok_gc = True
            End If

            If obj.fk_categoria_sian > 0 Then
                If ok_gc = True Then
                    query &= " AND articoli.fk_idcatsian=" & obj.fk_categoria_sian & ""
                Else
                    query &= " WHERE articoli.fk_idcatsian=" & obj.fk_categoria_sian & ""
                End If
                ok_gc = True
            End If
            If obj.fk_origine_sian > 0 Then
                If ok_gc = True Then
                    query &= " AND articoli.fk_idorsian=" & obj.fk_origine_sian & ""
                Else
                    query &= " WHERE articoli.fk_idorsian=" & obj.fk_origine_sian & ""
                End If
                ok_gc = True
            End If
            If obj.origine_specifica <> "" Then
                If ok_gc = True Then
                    query &= " AND articoli.dsorsp=@dsorsp"
                Else
                    query &= " WHERE articoli.dsorsp=@dsorsp"
                End If
                function_dll.aggiungi_parametro(serv_aperto, "@dsorsp", OleDbType.VarChar, obj.origine_specifica)
                ok_gc = True
            End If
            If obj.lavorazione = True Then
                If obj.estratto_a_freddo = True Then
                    If ok_gc = True Then
                        query &= " AND articoli.ef=true"
                    Else
                        query &= " WHERE articoli.ef=true"
                    End If
                    ok_gc = True
                Else
                    If ok_gc = True Then
                        query &= " AND articoli.ef=False"
                    Else
                        query &= " WHERE articoli.ef=False"
                    End If
                    ok_gc = True
                End If

                If obj.prima_spremitura = True Then
                    If ok_gc = True Then
                        query &= " AND articoli.psp=true"
                    Else
                        query &= " WHERE articoli.psp=true"
                    End If
                    ok_gc = True
                Else
                    If ok_gc = True Then
                        query &= " AND articoli.psp=False"
                    Else
                        query &= " WHERE articoli.psp=False"
                    End If
                    ok_gc = True

                End If
                If obj.biologico = True Then
                    If ok_gc = True Then
                        query &= " AND articoli.bio=true"
                    Else
                        query &= " WHERE articoli.bio=true"
                    End If
                    ok_gc = True
                Else
                    If ok_gc = True Then
                        query &= " AND articoli.bio=False"
                    Else
                        query &= " WHERE articoli.bio=False"
                    End If
                    ok_gc = True

                End If
                If obj.conto_terzi = True Then
                    If ok_gc = True Then
                        query &= " AND articoli.ct=true"
                    Else
                        query &= " WHERE articoli.ct=true"
                    End If
                    ok_gc = True
                Else
                    If ok_gc = True Then
                        query &= " AND articoli.ct=False"
                    Else
                        query &= " WHERE articoli.ct=False"
                    End If
                    ok_gc = True

                End If
                If obj.in_conversione = True Then
                    If ok_gc = True Then
                        query &= " AND articoli.incv=true"
                    Else
                        query &= " WHERE articoli.incv=true"
                    End If
                    ok_gc = True
                Else
                    If ok_gc = True Then
                        query &= " AND articoli.incv=False"
                    Else
                        query &= " WHERE articoli.incv=False"
                    End If
                    ok_gc = True

                End If
            End If
            If obj.fk_cultivar > 0 Then
                If ok_gc = True Then
                    query &= " AND articoli.fkcultivar=" & obj.fk_cultivar & ""
                Else
                    query &= " WHERE articoli.fkcultivar=" & obj.fk_cultivar & ""
                End If
                ok_gc = True
            End If

            ' The supplier filter uses lotti.fk_anagrafica, while the displayed supplier name
            ' comes from magazzino.fk_anagrafica, so the two can refer to different suppliers on
            ' the same row.
            If obj.fk_fornitore > 0 Then
                If ok_gc = True Then
                    query &= " AND lotti.fk_anagrafica=" & obj.fk_fornitore & ""
                Else
                    query &= " WHERE lotti.fk_anagrafica=" & obj.fk_fornitore & ""
                End If
                ok_gc = True
            End If

            If obj.fk_imballo > 0 Then
                If ok_gc = True Then
                    query &= " AND lotti.fkimballo_1=" & obj.fk_imballo & ""
                Else
                    query &= " WHERE lotti.fkimballo_1=" & obj.fk_imballo & ""
                End If
                ok_gc = True
            End If
            If obj.codice_lotto <> "" Then
                If ok_gc = False Then
                    query &= " WHERE codice_lotto LIKE @codice_lotto"
                Else
                    query &= " AND codice_lotto LIKE @codice_lotto"
                End If
                Select Case tipo_di_voci
                    Case voci.iniziano
                        function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, obj.codice_lotto & "%")
                    Case voci.contegono
                        function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, "%" & obj.codice_lotto & "%")
                    Case voci.finiscono
                        function_dll.aggiungi_parametro(serv_aperto, "@codice_lotto", OleDbType.VarChar, "%" & obj.codice_lotto)
                End Select
                ok_gc = True
            End If

            ' carico is a GROUP BY column, so movements with different carico values form separate
            ' rows, and HAVING carico>0 drops the unload group whose carico is 0. Example: for a
            ' lot whose other grouped fields match, two loads of 10 and one of 5 give rows with gc
            ' 20 and 5. A row with carico 0 and scarico 3 is subtracted from neither.
            query &= " GROUP BY idlotto,codice_lotto,data_creazione,dtscad,umsl,anagrafica.denominazione,articoli.descrizione,cultivar.descrizione_cultivar,imballi.descrizione_imballo,fondi.descrizione_fondo,fondi.particella,annata,magazzino.fk_articolo,magazzino.fk_cultivar,magazzino.fk_anagrafica,magazzino.fkfd,magazzino.fkimballo,carico,dtdoclt,ndoclt,ntlt HAVING carico>0"

            serv_aperto.Connection = connessione_aperta
            serv_aperto.CommandText = query
            rec_aperto = serv_aperto.ExecuteReader
            If rec_aperto.HasRows Then


                elenco_aperto = New List(Of tabella_lotti)
                While rec_aperto.Read()
                    Dim obj_aperto As New tabella_lotti

                    With obj_aperto

                        .id_lotto_indice = rec_aperto("idlotto").ToString

                        .codice_lotto = rec_aperto("codice_lotto").ToString
                        .codice_lotto_per_etichetta = .codice_lotto.ToString
                        .data_creazione = rec_aperto("data_creazione")
                        .data_scadenza = rec_aperto("dtscad")
                        .um = rec_aperto("umsl").ToString
                        ' annata here is the movement's annata column, not the lot's annata1 used
                        ' by the other list methods.
                        .annata = rec_aperto("annata").ToString
                        .descrizione_articolo = rec_aperto("art").ToString
                        .descrizione_cultivar = rec_aperto("cult").ToString
                        ' dsimb is always selected in this method, so the Imballo line is added
                        ' whenever the movement's packaging has a description.
                        .descrizione_imballo = rec_aperto("dsimb").ToString
                        If .descrizione_imballo <> "" Then
                            .descrizione_articolo &= vbCrLf & "Imballo: " & .descrizione_imballo
                        End If


                        If rec_aperto("dn_anag").ToString <> "" Then
                            .codice_lotto &= vbCrLf & "Soggetto:" & rec_aperto("dn_anag").ToString
                        End If

                        If rec_aperto("dsfnd").ToString <> "" Then
                            .codice_lotto &= vbCrLf & "Fondo:" & rec_aperto("dsfnd").ToString
                        End If

                        If rec_aperto("part").ToString <> "" Then
                            .codice_lotto &= vbCrLf & "Foglio/Particella:" & rec_aperto("part").ToString
                        End If

                        ' gc is the balance of one group. Since every kept group holds loads, it
                        ' equals those loads minus any scarico recorded on the same rows.
                        If IsNumeric(rec_aperto("gc")) = True Then
                            .giacenza = rec_aperto("gc")
                        Else
                            .giacenza = 0
                        End If

                        If IsDate(rec_aperto("dtdoclt")) = True Then
                            .data_documento = rec_aperto("dtdoclt")
                        Else
                            .data_documento = Nothing
                        End If

                        .numero_documento = rec_aperto("ndoclt").ToString
                        .note = rec_aperto("ntlt").ToString


                    End With
                    elenco_aperto.Add(obj_aperto)
                    obj_aperto = Nothing

                End While
                elenco_record_3 = elenco_aperto
            End If
            rec_aperto.Close()
            rec_aperto = Nothing
            serv_aperto.Dispose()
            serv_aperto = Nothing
            connessione_aperta.Close()
            connessione_aperta.Dispose()
            connessione_aperta = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_record_3 = Nothing
            connessione_aperta.Close()
            connessione_aperta.Dispose()
            connessione_aperta = Nothing
        End Try
    End Function
End Class
