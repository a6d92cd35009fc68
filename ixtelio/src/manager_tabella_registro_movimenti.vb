' Stores and reads movement-register rows in an OleDb database, mapping each row of
' registro_movimenti to a tabella_registro_movimenti object. Every method opens its own connection
' from the string given to the constructor and, on the success path, closes it before returning.
' Inserts, updates and deletes run inside a transaction that is committed on success and rolled
' back in the Catch. Inserts and updates first pass through campi_obbligatori, and new ids come
' from contatore_record, which advances a counter row in the indici table. Errors are shown to the
' user in message boxes and reach callers only as False, -1 or Nothing.
Imports System.Data.OleDb

Public Class manager_tabella_registro_movimenti

    ''' <summary>
    ''' SQL text of the statement being built; each method that runs a command assigns it afresh
    ''' first, so it only reflects the most recent statement.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Connection string given to the constructor; each method builds and opens a new connection
    ''' from it instead of keeping one open.
    ''' </summary>
    Private stringa_di_connesione As String

    Sub New(ByVal connection_string As String)

        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Returns True when obj must be rejected and False when it may be written. Each failed check
    ''' exits at once, so only the first failing rule is shown to the user.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_registro_movimenti) As Boolean

        campi_obbligatori = False
        'SE NON PASSO IL COD NO VADO AVANTI
        '**********************************
        If obj.id_registro = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If


        If obj.descrizione = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If

        ' Comparison binds tighter than And, so this reads recipienti And (lotto_confezionamento =
        ' True) and rejects only when both flags are set, e.g. True/True fails while True/False
        ' passes.
        If obj.recipienti And obj.lotto_confezionamento = True Then
            MsgBox("Attenzione non puoi lavorare insieme con recipienti e lotto di confezionamento", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If

        campi_obbligatori = False

    End Function

    ''' <summary>
    ''' Creates the registro_movimenti table and returns True, or returns False without any message
    ''' on any exception, such as the table already existing.
    ''' </summary>
    Public Function crea_tabella() As Boolean

        crea_tabella = False
        Dim oledb_cn As New OleDb.OleDbConnection

        Try


            ' Column names differ from the object's properties: descrizione_registro holds
            ' descrizione, usoum holds um, rec holds recipienti, conf holds lotto_confezionamento
            ' and predr holds predefinito.
            query = "CREATE TABLE registro_movimenti (id_registro INTEGER PRIMARY KEY," & _
                    "descrizione_registro VARCHAR(50)," & _
                    "usoum VARCHAR(50)," & _
                    "rec YESNO," & _
                    "conf YESNO," & _
                    "olive YESNO," & _
                    "sansa YESNO," & _
                    "predr YESNO)"

            oledb_cn.ConnectionString = stringa_di_connesione
            oledb_cn.Open()
            Dim cmd As New OleDb.OleDbCommand(query, oledb_cn)
            cmd.ExecuteNonQuery()
            cmd = Nothing


            oledb_cn.Close()
            oledb_cn = Nothing
            crea_tabella = True

        Catch ex As Exception
            ' Close runs on failure too, so a connection opened before CREATE TABLE failed is not
            ' left open.
            If oledb_cn IsNot Nothing Then oledb_cn.Close()
            crea_tabella = False

        End Try

        Return crea_tabella

    End Function
    ''' <summary>
    ''' Seeds the two default movement types. Each id is drawn from contatore_record, so the counter
    ''' row in indici must already exist. Exceptions are swallowed, and a rejected insert only shows
    ''' a message, so the second entry is still attempted after the first fails.
    ''' </summary>
    Public Sub configura_tabella()

        Try

            'INSERISCO I MOVIMENTI PREDEFINITI
            '************************************
            Dim manager As New manager_tabella_registro_movimenti(stringa_di_connesione)
            Dim obj As New tabella_registro_movimenti
            With obj

                ' Each call advances the stored counter, so the two entries get consecutive ids,
                ' e.g. a counter at 0 gives 1 here and 2 below.
                .id_registro = contatore_record()
                .descrizione = "OLIO SFUSO"
                .um = "KG"
                ' recipienti True with lotto_confezionamento False is the only combination of
                ' these two flags that campi_obbligatori treats as conflicting when both are True,
                ' so this pair passes.
                .recipienti = True
                .lotto_confezionamento = False

            End With
            manager.inserimento_record(obj)
            obj = Nothing

            obj = New tabella_registro_movimenti
            With obj

                .id_registro = contatore_record()
                .descrizione = "OLIO CONFEZIONATO"
                .um = "LT"
                .recipienti = False
                .lotto_confezionamento = True

            End With
            manager.inserimento_record(obj)
            obj = Nothing

        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Validates obj, then inserts it as one row inside a transaction. True is returned and
    ''' conferma_inserimento is called only after the commit. A duplicate id_registro violates the
    ''' primary key, lands in the Catch, rolls back and shows the provider's message.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_registro_movimenti) As Boolean

        inserimento_record = False
        'SE NON PASSO IL COD NO VADO AVANTI
        '**********************************
        If campi_obbligatori(obj) = True Then
            inserimento_record = False
            Exit Function
        End If
        ' contatore_record returns -1 on failure and campi_obbligatori rejects only 0, so this
        ' check keeps a failed counter from being stored as id -1.
        If obj.id_registro = -1 Then
            inserimento_record = False
            Exit Function
        End If

        Dim oledb_trans As OleDbTransaction = Nothing
        Dim oledb_cn As New OleDb.OleDbConnection

        Try

            oledb_cn.ConnectionString = stringa_di_connesione
            oledb_cn.Open()
            oledb_trans = oledb_cn.BeginTransaction
            Dim cmd As New OleDbCommand
            cmd.Connection = oledb_cn
            query = "INSERT INTO registro_movimenti " & _
                    "(id_registro,descrizione_registro,usoum,rec,conf,olive,sansa,predr) " & _
                    "VALUES (@id_registro,@descrizione_registro,@usoum,@rec,@conf,@olive,@sansa,@predr)"

            ' Parameters are added in the same order as the placeholders in the SQL, because OleDb
            ' binds them by position and not by name.
            aggiungi_parametro(cmd, "@id_registro", OleDbType.Integer, obj.id_registro)
            aggiungi_parametro(cmd, "@descrizione_registro", OleDbType.VarChar, obj.descrizione & "")
            ' Concatenating with an empty string turns a Nothing unit into an empty string before
            ' it is sent.
            aggiungi_parametro(cmd, "@usoum", OleDbType.VarChar, obj.um & "")
            aggiungi_parametro(cmd, "@rec", OleDbType.Boolean, obj.recipienti)
            aggiungi_parametro(cmd, "@conf", OleDbType.Boolean, obj.lotto_confezionamento)
            aggiungi_parametro(cmd, "@olive", OleDbType.Boolean, obj.olive)
            aggiungi_parametro(cmd, "@sansa", OleDbType.Boolean, obj.sansa)
            aggiungi_parametro(cmd, "@predr", OleDbType.Boolean, obj.predefinito)

            cmd.CommandText = query
            cmd.Transaction = oledb_trans
            cmd.ExecuteNonQuery()
            oledb_trans.Commit()
            cmd.Dispose()
            cmd = Nothing
            oledb_trans.Dispose()
            oledb_trans = Nothing
            oledb_cn.Close()
            oledb_cn.Dispose()
            oledb_cn = Nothing
            inserimento_record = True
            ' Called only once the row is committed and the connection closed.
            conferma_inserimento()

        Catch ex As Exception

            ' Rollback runs only if the transaction was started; a failure in Open leaves it
            ' Nothing and goes straight to closing the connection.
            If oledb_trans IsNot Nothing Then oledb_trans.Rollback()
            If oledb_cn IsNot Nothing Then oledb_cn.Close()
            inserimento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")

        End Try

        Return inserimento_record

    End Function

    ''' <summary>
    ''' Same flow as inserimento_record, but rewrites every column except the key for the row whose
    ''' id_registro matches. If no row matches, the command affects nothing and the method still
    ''' returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_registro_movimenti) As Boolean

        aggiornamento_record = False
        'SE NON PASSO IL COD NO VADO AVANTI
        '**********************************
        If campi_obbligatori(obj) = True Then
            aggiornamento_record = False
            Exit Function
        End If

        Dim oledb_trans As OleDbTransaction = Nothing
        Dim oledb_cn As New OleDb.OleDbConnection

        Try

            oledb_cn.ConnectionString = stringa_di_connesione
            oledb_cn.Open()
            oledb_trans = oledb_cn.BeginTransaction
            Dim cmd As New OleDbCommand
            cmd.Connection = oledb_cn
            query = "UPDATE registro_movimenti " & _
                    "SET descrizione_registro=@descrizione_registro,usoum=@usoum,rec=@rec,conf=@conf,olive=@olive,sansa=@sansa,predr=@predr WHERE id_registro=@id_registro"


            aggiungi_parametro(cmd, "@descrizione_registro", OleDbType.VarChar, obj.descrizione & "")
            aggiungi_parametro(cmd, "@usoum", OleDbType.VarChar, obj.um & "")
            aggiungi_parametro(cmd, "@rec", OleDbType.Boolean, obj.recipienti)
            aggiungi_parametro(cmd, "@conf", OleDbType.Boolean, obj.lotto_confezionamento)
            aggiungi_parametro(cmd, "@olive", OleDbType.Boolean, obj.olive)
            aggiungi_parametro(cmd, "@sansa", OleDbType.Boolean, obj.sansa)
            aggiungi_parametro(cmd, "@predr", OleDbType.Boolean, obj.predefinito)
            ' The key is added last because the WHERE clause holds the final placeholder. Moving
            ' it earlier would shift every value into the wrong column under positional binding.
            aggiungi_parametro(cmd, "@id_registro", OleDbType.Integer, obj.id_registro)
            cmd.CommandText = query

            cmd.Transaction = oledb_trans
            cmd.ExecuteNonQuery()
            oledb_trans.Commit()
            cmd.Dispose()
            cmd = Nothing
            oledb_trans.Dispose()
            oledb_trans = Nothing

            oledb_cn.Close()
            oledb_cn.Dispose()
            oledb_cn = Nothing
            aggiornamento_record = True
            conferma_aggiornamento()
        Catch ex As Exception

            If oledb_trans IsNot Nothing Then oledb_trans.Rollback()
            If oledb_cn IsNot Nothing Then oledb_cn.Close()
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")

        End Try

        Return aggiornamento_record

    End Function

    ''' <summary>
    ''' Asks for confirmation, then deletes the row only when no magazzino record points to it
    ''' through fk_registro. The check and the delete share one transaction. Only obj.id_registro is
    ''' read from the argument.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_registro_movimenti) As Boolean

        elimina_record = False

        Dim risp As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' Only an explicit No cancels; the dialog offers just Yes and No, so any other result goes
        ' on to the delete.
        If risp = MsgBoxResult.No Then
            elimina_record = False
            Exit Function
        End If


        Dim oledb_trans As OleDbTransaction = Nothing
        Dim oledb_cn As New OleDb.OleDbConnection

        Try

            oledb_cn.ConnectionString = stringa_di_connesione
            oledb_cn.Open()
            oledb_trans = oledb_cn.BeginTransaction

            '***************************************************
            Dim cmd_controllo As New OleDbCommand
            cmd_controllo.Connection = oledb_cn
            query = "SELECT COUNT(fk_registro) FROM magazzino  WHERE fk_registro=@fk_registro"
            aggiungi_parametro(cmd_controllo, "@fk_registro", OleDbType.Integer, obj.id_registro)
            cmd_controllo.CommandText = query
            cmd_controllo.Transaction = oledb_trans
            ' COUNT always yields one row, so ris is 0 when nothing references the id. The Object
            ' result is converted implicitly to Integer.
            Dim ris As Integer = cmd_controllo.ExecuteScalar
            ' A count above zero means the entry is still referenced, e.g. 3 stock rows give ris =
            ' 3. The transaction is then rolled back and False returned without deleting.
            If ris > 0 Then
                elimina_record = False
                MsgBox("Attenzione non possibile eliminare il record selezionato perchè sono presenti dei movimenti in magazzino", MsgBoxStyle.Exclamation, "Errore")
                oledb_trans.Rollback()
                cmd_controllo = Nothing
                oledb_cn.Close()
                oledb_cn.Dispose()
                oledb_cn = Nothing
                Exit Function
            End If
            '***************************************************

            Dim cmd As New OleDbCommand
            cmd.Connection = oledb_cn
            ' Deleting an id that no longer exists affects no rows and still returns True.
            query = "DELETE FROM registro_movimenti  WHERE id_registro=@id_registro"
            aggiungi_parametro(cmd, "@id_registro", OleDbType.Integer, obj.id_registro)

            cmd.CommandText = query
            cmd.Transaction = oledb_trans
            cmd.ExecuteNonQuery()
            oledb_trans.Commit()
            cmd.Dispose()
            cmd = Nothing
            oledb_trans.Dispose()
            oledb_trans = Nothing
            oledb_cn.Close()
            oledb_cn.Dispose()
            oledb_cn = Nothing
            elimina_record = True

        Catch ex As Exception

            If oledb_trans IsNot Nothing Then oledb_trans.Rollback()
            If oledb_cn IsNot Nothing Then oledb_cn.Close()
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")

        End Try

        Return elimina_record

    End Function

    ''' <summary>
    ''' Reads every row into a new list. An empty table yields Nothing rather than an empty list,
    ''' and an error also yields Nothing, so callers must test for Nothing before iterating.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_registro_movimenti)

        Dim lista_di_record As List(Of tabella_registro_movimenti) = Nothing

        Try

            query = "SELECT id_registro,descrizione_registro,usoum,rec,conf,olive,sansa,predr" & _
                    " FROM registro_movimenti "

            Dim oledb_cn As New OleDb.OleDbConnection
            oledb_cn.ConnectionString = stringa_di_connesione
            oledb_cn.Open()
            Dim cmd As New OleDbCommand
            cmd.Connection = oledb_cn
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader()

            If dr.HasRows Then

                lista_di_record = New List(Of tabella_registro_movimenti)

                While dr.Read

                    Dim obj As New tabella_registro_movimenti
                    With obj

                        ' Values are converted implicitly from the reader's Object. A value that
                        ' cannot be converted makes the assignment throw, which ends in the Catch
                        ' and a Nothing result.
                        .id_registro = dr("id_registro")
                        .descrizione = dr("descrizione_registro").ToString
                        .um = dr("usoum").ToString
                        .recipienti = dr("rec")
                        .lotto_confezionamento = dr("conf")
                        .olive = dr("olive")
                        .sansa = dr("sansa")
                        .predefinito = dr("predr")

                    End With
                    lista_di_record.Add(obj)
                    obj = Nothing
                End While

            End If

            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            oledb_cn.Close()
            oledb_cn.Dispose()
            oledb_cn = Nothing

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            lista_di_record = Nothing

        End Try

        Return lista_di_record

    End Function

    ''' <summary>
    ''' Looks up the row with obj's id_registro and returns it as a new object, or Nothing when no
    ''' row matches or an error occurs. Only the id of the argument is used.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_registro_movimenti) As tabella_registro_movimenti

        dettagli_record = Nothing

        Try

            query = "SELECT id_registro,descrizione_registro,usoum,rec,conf,olive,sansa,predr" & _
                    " FROM registro_movimenti " & _
                    " WHERE id_registro=@id_registro"

            Dim oledb_cn As New OleDb.OleDbConnection
            oledb_cn.ConnectionString = stringa_di_connesione
            oledb_cn.Open()

            Dim cmd As New OleDbCommand
            aggiungi_parametro(cmd, "@id_registro", OleDbType.Integer, obj.id_registro)
            cmd.Connection = oledb_cn
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader()

            If dr.HasRows Then

                ' id_registro is the primary key, so at most one row can match and a single Read
                ' is enough.
                dr.Read()

                Dim obj_ris As New tabella_registro_movimenti
                With obj_ris

                    .id_registro = dr("id_registro")
                    .descrizione = dr("descrizione_registro").ToString
                    .um = dr("usoum").ToString
                    .recipienti = dr("rec")
                    .lotto_confezionamento = dr("conf")
                    .olive = dr("olive")
                    .sansa = dr("sansa")
                    .predefinito = dr("predr")

                End With
                dettagli_record = obj_ris
                obj_ris = Nothing

            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            oledb_cn.Close()
            oledb_cn.Dispose()
            oledb_cn = Nothing

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_record = Nothing

        End Try

        Return dettagli_record
    End Function
    ''' <summary>
    ''' Returns the first row flagged rec, or Nothing when none is flagged or on error. With no
    ''' ORDER BY, if several rows carry the flag, the one returned is whichever the provider reads
    ''' first.
    ''' </summary>
    Public Function dettagli_record_registro_recipiente() As tabella_registro_movimenti

        dettagli_record_registro_recipiente = Nothing

        Try

            query = "SELECT id_registro,descrizione_registro,usoum,rec,conf,olive,sansa,predr" & _
                    " FROM registro_movimenti " & _
                    " WHERE rec=true"

            Dim oledb_cn As New OleDb.OleDbConnection
            oledb_cn.ConnectionString = stringa_di_connesione
            oledb_cn.Open()

            Dim cmd As New OleDbCommand
            cmd.Connection = oledb_cn
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader()

            If dr.HasRows Then

                dr.Read()

                Dim obj_ris As New tabella_registro_movimenti
                With obj_ris

                    .id_registro = dr("id_registro")
                    .descrizione = dr("descrizione_registro").ToString
                    .um = dr("usoum").ToString
                    .recipienti = dr("rec")
                    .lotto_confezionamento = dr("conf")
                    .olive = dr("olive")
                    .sansa = dr("sansa")
                    .predefinito = dr("predr")

                End With
                dettagli_record_registro_recipiente = obj_ris
                obj_ris = Nothing

            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            oledb_cn.Close()
            oledb_cn.Dispose()
            oledb_cn = Nothing

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_record_registro_recipiente = Nothing

        End Try

        Return dettagli_record_registro_recipiente
    End Function
    ''' <summary>
    ''' Returns the first row with rec, conf, olive and sansa all False; predr is not part of the
    ''' filter. Returns Nothing when none matches or on error.
    ''' </summary>
    Public Function dettagli_record_registro_articoli() As tabella_registro_movimenti

        dettagli_record_registro_articoli = Nothing

        Try

            query = "SELECT id_registro,descrizione_registro,usoum,rec,conf,olive,sansa,predr" & _
                    " FROM registro_movimenti " & _
                    " WHERE rec=False AND conf=False AND olive=False AND sansa=False"

            Dim oledb_cn As New OleDb.OleDbConnection
            oledb_cn.ConnectionString = stringa_di_connesione
            oledb_cn.Open()

            Dim cmd As New OleDbCommand
            cmd.Connection = oledb_cn
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader()

            If dr.HasRows Then

                dr.Read()

                Dim obj_ris As New tabella_registro_movimenti
                With obj_ris

                    .id_registro = dr("id_registro")
                    .descrizione = dr("descrizione_registro").ToString
                    .um = dr("usoum").ToString
                    .recipienti = dr("rec")
                    .lotto_confezionamento = dr("conf")
                    .olive = dr("olive")
                    .sansa = dr("sansa")
                    .predefinito = dr("predr")

                End With
                dettagli_record_registro_articoli = obj_ris
                obj_ris = Nothing

            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            oledb_cn.Close()
            oledb_cn.Dispose()
            oledb_cn = Nothing

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_record_registro_articoli = Nothing

        End Try

        Return dettagli_record_registro_articoli
    End Function
    ''' <summary>
    ''' Reserves the next id by reading numeroindice from the indici row whose idindice is 40,
    ''' adding 1, writing it back and returning it. The read and the write share one transaction, so
    ''' they are committed together; for example, a stored 7 becomes 8 and 8 is returned. Any
    ''' failure rolls back, shows a message and returns -1, which inserimento_record refuses.
    ''' </summary>
    Public Function contatore_record() As Integer


        Dim oledb_trans As OleDbTransaction = Nothing
        Dim oledb_cn As New OleDb.OleDbConnection
        Dim dr As OleDbDataReader = Nothing

        Try

            ' Set before anything can fail, so every exit through the Catch leaves -1.
            contatore_record = -1

            oledb_cn.ConnectionString = stringa_di_connesione
            oledb_cn.Open()

            oledb_trans = oledb_cn.BeginTransaction

            'RECUPERO IL CONTATORE
            Dim cmd As New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=40"
            cmd.Connection = oledb_cn
            cmd.CommandText = query
            cmd.Transaction = oledb_trans
            dr = cmd.ExecuteReader()


            Dim ris As Integer = 0
            ' If no row has idindice 40, Read returns False and reading numeroindice throws, so
            ' the method returns -1.
            dr.Read()
            ris = dr("numeroindice")
            ris = ris + 1

            dr.Close()
            ' Cleared after closing so the Catch does not try to close the reader a second time.
            dr = Nothing

            'AGGIORNO L'ARCHIVIO DEI CONTATORI
            '*****************************************
            Dim cmd_indici As New OleDbCommand
            query = "UPDATE indici SET numeroindice=@numeroindice WHERE idindice=40"
            aggiungi_parametro(cmd_indici, "@numeroindice", OleDbType.Integer, ris)
            cmd_indici.Connection = oledb_cn
            cmd_indici.CommandText = query
            cmd_indici.Transaction = oledb_trans
            cmd_indici.ExecuteNonQuery()

            cmd.Dispose()
            cmd = Nothing
            cmd_indici.Dispose()
            cmd_indici = Nothing
            oledb_trans.Commit()
            oledb_trans.Dispose()
            oledb_trans = Nothing
            oledb_cn.Dispose()
            oledb_cn.Close()
            oledb_cn = Nothing

            ' Assigned only after the commit, so a caller never receives an id whose counter
            ' update was not saved.
            contatore_record = ris

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If oledb_trans IsNot Nothing Then
                oledb_trans.Rollback()
                oledb_trans.Dispose()
                oledb_trans = Nothing
            End If
            If oledb_cn IsNot Nothing Then oledb_cn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            contatore_record = -1
        End Try

        Return contatore_record

    End Function

    ''' <summary>
    ''' Returns the first row whose predr is True, or Nothing when none is marked or on error.
    ''' Inserts and updates here do not clear predr on other rows, so several rows may carry it, and
    ''' the first one read is returned.
    ''' </summary>
    Public Function record_predefinito() As tabella_registro_movimenti

        record_predefinito = Nothing

        Try

            query = "SELECT id_registro,descrizione_registro,usoum,rec,conf,olive,sansa,predr" & _
                    " FROM registro_movimenti " & _
                    " WHERE predr=@predr"

            Dim oledb_cn As New OleDb.OleDbConnection
            oledb_cn.ConnectionString = stringa_di_connesione
            oledb_cn.Open()

            Dim cmd As New OleDbCommand
            ' The filter value is passed as a Boolean parameter rather than written into the SQL
            ' text.
            aggiungi_parametro(cmd, "@predr", OleDbType.Boolean, True)
            cmd.Connection = oledb_cn
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader()

            If dr.HasRows Then

                dr.Read()

                Dim obj_ris As New tabella_registro_movimenti
                With obj_ris

                    .id_registro = dr("id_registro")
                    .descrizione = dr("descrizione_registro").ToString
                    .um = dr("usoum").ToString
                    .recipienti = dr("rec")
                    .lotto_confezionamento = dr("conf")
                    .olive = dr("olive")
                    .sansa = dr("sansa")
                    .predefinito = dr("predr")

                End With
                record_predefinito = obj_ris
                obj_ris = Nothing

            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            oledb_cn.Close()
            oledb_cn.Dispose()
            oledb_cn = Nothing

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            record_predefinito = Nothing

        End Try

        Return record_predefinito

    End Function

End Class
