' Stores, reads and removes rows of an OLE DB table named contatti, where each row travels as a
' tabella_contatti object. Every operation opens its own connection from the string given to the
' constructor and closes it before returning. Writes run inside a transaction that is committed or
' rolled back. Failures are not thrown to the caller: they become a False result, Nothing or -1,
' and all but crea_tabella also show a message box. contatore_record issues new ids by
' incrementing a counter row in a separate indici table. It returns -1 on failure, which is the id
' value inserimento_record refuses.
Imports System.Data.OleDb

Public Class manager_tabella_contatti
    ''' <summary>
    ''' SQL text of the operation in progress; each method assigns it before use, so it carries
    ''' nothing from one call to the next.
    ''' </summary>
    Private query As String
    Private stringa_di_connesione As String


    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Returns True when a required field is missing, so callers abort on True. Checks run in order
    ''' (id, anagrafica, referente) and stop at the first gap with one message. Example: id 5,
    ''' fk_anagrafica 0 shows the anagrafica message and returns True without looking at referente.
    ''' A referente of Nothing also counts as missing, because VB's = treats Nothing and "" as
    ''' equal.
    ''' </summary>
    Private Function campi_obbligatori(obj As tabella_contatti) As Boolean
        Dim obbligatori As Boolean = False
        If obj.id_contatto = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            obbligatori = True
            Return obbligatori
        End If
        If obj.fk_anagrafica = 0 Then
            MsgBox("Campo anagrafica obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            obbligatori = True
            Return obbligatori
        End If
        If obj.referente = "" Then
            MsgBox("Campo referente obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            obbligatori = True
            Return obbligatori
        End If
        Return obbligatori
    End Function

    ''' <summary>
    ''' Issues CREATE TABLE for contatti with id_contatto as primary key and YESNO (the Access/Jet
    ''' boolean type) for seleziona; returns True only if the statement ran without error.
    ''' </summary>
    Function crea_tabella() As Boolean
        Dim stato_query As Boolean = False
        Dim command As OleDbCommand
        Dim connessione As OleDbConnection = Nothing

        Try

            query = "CREATE TABLE contatti " &
            "(id_contatto INTEGER PRIMARY KEY," &
            "fk_anagrafica INTEGER," &
            "referente VARCHAR(50)," &
            "telefono VARCHAR(50)," &
            "cellulare VARCHAR(50)," &
            "fax VARCHAR(50)," &
            "email VARCHAR(250)," &
            "annotazione VARCHAR(250)," &
            "seleziona YESNO)"


            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            command = New OleDbCommand(query, connessione)
            command.ExecuteNonQuery()

            command = Nothing

            connessione.Close()
            connessione = Nothing

            stato_query = True
        Catch ex As Exception
            If connessione IsNot Nothing Then connessione.Dispose()
            stato_query = False
        End Try

        Return stato_query

    End Function

    ''' <summary>
    ''' Validates obj, then inserts it as a new row inside a transaction; returns True after commit,
    ''' False on validation failure or any database error.
    ''' </summary>
    Function inserimento_record(obj As tabella_contatti) As Boolean
        Dim stato_query As Boolean = False
        Dim transazione As OleDbTransaction
        Dim command As OleDbCommand
        Dim connessione As OleDbConnection = Nothing

        If campi_obbligatori(obj) Then
            stato_query = False
            Return stato_query
        End If

        ' -1 is the failure value of contatore_record, so an id taken from a failed counter call
        ' never reaches the table.
        If obj.id_contatto = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            stato_query = False
            ' Exit Function leaves the Boolean return value at its default, False, just as Return
            ' would.
            Exit Function
        End If

        transazione = Nothing
        Try
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            transazione = connessione.BeginTransaction


            command = New OleDbCommand
            command.Connection = connessione

            ' OLE DB binds these placeholders by position, not by name, so the parameters below
            ' must be added in exactly this column order.
            query = "INSERT INTO contatti " &
            "(id_contatto," &
            "fk_anagrafica," &
            "referente," &
            "telefono," &
            "cellulare," &
            "fax," &
            "email," &
            "annotazione," &
            "seleziona " &
            ") VALUES (" &
            "@id_contatto," &
            "@fk_anagrafica," &
            "@referente," &
            "@telefono," &
            "@cellulare," &
            "@fax," &
            "@email," &
            "@annotazione," &
            "@seleziona)"

            aggiungi_parametro(command, "@id_contatto", OleDbType.Integer, obj.id_contatto)
            aggiungi_parametro(command, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
            ' Concatenating "" turns a Nothing property into an empty string, so missing text is
            ' stored as "" rather than as a null parameter.
            aggiungi_parametro(command, "@referente", OleDbType.VarChar, obj.referente & "")
            aggiungi_parametro(command, "@telefono", OleDbType.VarChar, obj.telefono & "")
            aggiungi_parametro(command, "@cellulare", OleDbType.VarChar, obj.cellulare & "")
            aggiungi_parametro(command, "@fax", OleDbType.VarChar, obj.fax & "")
            aggiungi_parametro(command, "@email", OleDbType.VarChar, obj.email & "")
            ' The property annotazioni feeds the column annotazione.
            aggiungi_parametro(command, "@annotazione", OleDbType.VarChar, obj.annotazioni & "")
            aggiungi_parametro(command, "@seleziona", OleDbType.Boolean, obj.seleziona)
            command.CommandText = query
            command.Transaction = transazione
            command.ExecuteNonQuery()
            ' Commit happens before any cleanup, so an error while closing or disposing lands in
            ' the Catch after the row is already saved, and that handler's Rollback call runs on a
            ' committed transaction.
            transazione.Commit()
            command.Dispose()
            command = Nothing

            transazione.Dispose()
            transazione = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            stato_query = True
            ' Reached only after a successful commit, so the confirmation is never shown for a
            ' failed insert.
            conferma_inserimento()
        Catch ex As Exception
            ' If the failure came from Open or BeginTransaction, transazione is still Nothing and
            ' only the connection is disposed.
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            stato_query = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try

        Return stato_query

    End Function

    ''' <summary>
    ''' Rewrites every column of the row whose id_contatto matches obj, in a transaction. A nonzero
    ''' id that matches no row still commits and returns True, because the affected-row count is not
    ''' checked.
    ''' </summary>
    Function aggiornamento_record(obj As tabella_contatti) As Boolean
        Dim stato_query As Boolean = False
        Dim transazione As OleDbTransaction
        Dim command As OleDbCommand
        Dim connessione As OleDbConnection = Nothing

        If campi_obbligatori(obj) Then
            stato_query = False
            Return stato_query
        End If
        transazione = Nothing
        Try
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            transazione = connessione.BeginTransaction


            command = New OleDbCommand
            command.Connection = connessione

            query = "UPDATE contatti SET " &
            "fk_anagrafica=@fk_anagrafica," &
            "referente=@referente," &
            "telefono=@telefono," &
            "cellulare=@cellulare," &
            "fax=@fax," &
            "email=@email," &
            "annotazione=@annotazione," &
            "seleziona=@seleziona " &
            "WHERE id_contatto=@id_contatto"


            aggiungi_parametro(command, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
            aggiungi_parametro(command, "@referente", OleDbType.VarChar, obj.referente & "")
            aggiungi_parametro(command, "@telefono", OleDbType.VarChar, obj.telefono & "")
            aggiungi_parametro(command, "@cellulare", OleDbType.VarChar, obj.cellulare & "")
            aggiungi_parametro(command, "@fax", OleDbType.VarChar, obj.fax & "")
            aggiungi_parametro(command, "@email", OleDbType.VarChar, obj.email & "")
            aggiungi_parametro(command, "@annotazione", OleDbType.VarChar, obj.annotazioni & "")
            aggiungi_parametro(command, "@seleziona", OleDbType.Boolean, obj.seleziona)

            ' Added last because, with positional binding, the WHERE placeholder is the final one
            ' in the statement.
            aggiungi_parametro(command, "@id_contatto", OleDbType.Integer, obj.id_contatto)

            command.CommandText = query
            command.Transaction = transazione
            command.ExecuteNonQuery()
            transazione.Commit()
            command.Dispose()
            command = Nothing

            transazione.Dispose()
            transazione = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            stato_query = True
            conferma_aggiornamento()
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            stato_query = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try

        Return stato_query

    End Function

    ''' <summary>
    ''' Deletes the row with obj's id after a Yes/No prompt. Answering No returns False without
    ''' opening a connection. The id is not validated here, and a delete matching no row still
    ''' returns True.
    ''' </summary>
    Function elimina_record(obj As tabella_contatti) As Boolean
        Dim stato_query As Boolean = False
        Dim transazione As OleDbTransaction
        Dim command As OleDbCommand
        Dim connessione As OleDbConnection = Nothing

        Dim risposta As Integer
        risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' Only an explicit No cancels; the YesNo style offers no other way to close the dialog
        ' that would return a different value.
        If risposta = MsgBoxResult.No Then
            stato_query = False
            Return stato_query
        End If


        transazione = Nothing
        Try
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            transazione = connessione.BeginTransaction


            command = New OleDbCommand
            command.Connection = connessione


            query = "DELETE FROM contatti  WHERE id_contatto=@id_contatto"

            aggiungi_parametro(command, "@id_contatto", OleDbType.Integer, obj.id_contatto)


            command.CommandText = query
            command.Transaction = transazione
            command.ExecuteNonQuery()
            transazione.Commit()
            command.Dispose()
            command = Nothing

            transazione.Dispose()
            transazione = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            stato_query = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            stato_query = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try

        Return stato_query

    End Function

    ''' <summary>
    ''' Returns every contact whose fk_anagrafica equals obj.fk_anagrafica; no other field of obj is
    ''' used. The result is Nothing, not an empty list, both when nothing matches and on error, so
    ''' callers must test for Nothing before iterating.
    ''' </summary>
    Function elenco_record(obj As tabella_contatti) As List(Of tabella_contatti)
        Dim risultato_lista As List(Of tabella_contatti) = Nothing
        Dim curr_tabella_contatti As tabella_contatti
        Dim connessione As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing

        Try
            query = "SELECT id_contatto," &
            "fk_anagrafica," &
            "referente," &
            "telefono," &
            "cellulare," &
            "fax," &
            "email," &
            "annotazione," &
            "seleziona " &
            "FROM contatti  " &
            "WHERE fk_anagrafica=@fk_anagrafica"


            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            Dim command As New OleDbCommand

            aggiungi_parametro(command, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)

            command.Connection = connessione
            command.CommandText = query

            reader = command.ExecuteReader

            ' The list is created only when there is at least one row, which is what makes the
            ' no-match result Nothing.
            If reader.HasRows Then
                risultato_lista = New List(Of tabella_contatti)
                Do While reader.Read
                    curr_tabella_contatti = New tabella_contatti
                    With curr_tabella_contatti
                        .id_contatto = CInt(reader("id_contatto"))
                        ' Going through ToString means a null fk_anagrafica becomes "", which CInt
                        ' cannot convert. The exception discards the whole list and returns
                        ' Nothing.
                        .fk_anagrafica = CInt(reader("fk_anagrafica").ToString)
                        ' ToString on a null text column yields "", so null columns come back as
                        ' empty strings rather than Nothing.
                        .telefono = reader("telefono").ToString
                        .fax = reader("fax").ToString
                        .email = reader("email").ToString
                        .cellulare = reader("cellulare").ToString
                        .referente = reader("referente").ToString
                        .annotazioni = reader("annotazione").ToString
                        .seleziona = CBool(reader("seleziona"))
                    End With

                    risultato_lista.Add(curr_tabella_contatti)
                    curr_tabella_contatti = Nothing
                Loop
            End If
            reader.Close()
            reader = Nothing

            command.Dispose()
            command = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            Return risultato_lista

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            risultato_lista = Nothing
            Return risultato_lista
        End Try
    End Function

    ''' <summary>
    ''' Looks up one contact by obj.id_contatto and returns a new object filled from it. It returns
    ''' Nothing when no row matches or on error.
    ''' </summary>
    Function dettagli_record(obj As tabella_contatti) As tabella_contatti
        Dim curr_tabella_contatti As tabella_contatti = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing

        Try
            query = "SELECT id_contatto," &
            "fk_anagrafica," &
            "referente," &
            "telefono," &
            "cellulare," &
            "fax," &
            "email," &
            "annotazione," &
            "seleziona " &
            "FROM contatti  " &
            "WHERE id_contatto=@id_contatto"


            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            Dim command As New OleDbCommand

            aggiungi_parametro(command, "@id_contatto", OleDbType.Integer, obj.id_contatto)
            command.Connection = connessione
            command.CommandText = query

            reader = command.ExecuteReader

            If reader.HasRows Then
                ' Only the first row is read; with id_contatto as primary key there is at most
                ' one.
                reader.Read()
                curr_tabella_contatti = New tabella_contatti

                With curr_tabella_contatti
                    .id_contatto = CInt(reader("id_contatto"))
                    .fk_anagrafica = CInt(reader("fk_anagrafica").ToString)
                    .telefono = reader("telefono").ToString
                    .fax = reader("fax").ToString
                    .email = reader("email").ToString
                    .cellulare = reader("cellulare").ToString
                    .referente = reader("referente").ToString
                    .annotazioni = reader("annotazione").ToString
                    .seleziona = CBool(reader("seleziona"))
                End With
            End If
            reader.Close()
            reader = Nothing

            command.Dispose()
            command = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

            Return curr_tabella_contatti

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Allocates the next id: reads numeroindice from the indici row with idindice 18, adds one,
    ''' writes it back and commits, returning the new value. Example: a stored 41 returns 42 and
    ''' leaves 42 in the table. On any error the transaction is rolled back and -1 is returned.
    ''' </summary>
    Function contatore_record() As Integer
        Dim transazione As OleDbTransaction = Nothing
        Dim command, command_1 As OleDbCommand
        Dim connessione As OleDbConnection = Nothing
        Dim contatore As Integer
        Dim reader As OleDbDataReader = Nothing
        Try
            contatore = -1
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            ' Read and update share one transaction so the increment is committed as a unit, or
            ' not at all on error.
            transazione = connessione.BeginTransaction


            command = New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=18"
            command.Connection = connessione
            command.CommandText = query
            command.Transaction = transazione
            reader = command.ExecuteReader
            contatore = 0
            ' If the counter row is absent, Read returns False and the next line throws, so the
            ' method ends in the Catch with -1.
            reader.Read()
            contatore = CInt(reader("numeroindice"))
            contatore += 1
            ' The reader is closed before the UPDATE runs on the same connection.
            reader.Close()
            reader = Nothing

            command_1 = New OleDbCommand
            ' The new value is written by concatenating an Integer into the SQL, so only digits
            ' and possibly a minus sign enter the statement.
            query = "UPDATE indici SET numeroindice=" & contatore & " WHERE idindice=18"
            command_1.Connection = connessione
            command_1.CommandText = query
            command_1.Transaction = transazione
            command_1.ExecuteNonQuery()

            command.Dispose()
            command = Nothing

            command_1.Dispose()
            command_1 = Nothing

            transazione.Commit()

            transazione.Dispose()
            transazione = Nothing

            connessione.Dispose()
            connessione.Close()
            connessione = Nothing

            Return contatore

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            If connessione IsNot Nothing Then connessione.Dispose()
            transazione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            ' -1 is the value inserimento_record checks for and refuses as an id.
            Return -1
        End Try
    End Function

End Class
