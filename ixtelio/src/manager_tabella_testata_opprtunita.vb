' Reads and writes opportunity headers in the testata_opportunita table, and their rows in
' righe_opportunita during imports and deletes, through OleDb. Each method opens and closes its
' own connection from the string given to the constructor. A header is identified by the pair
' idtest_op and anno_op, and its rows point back to it through fktestatarg and annorg, so every
' delete, update and lookup filters on both columns. contatore_record hands out ids by
' incrementing counter 60 in the indici table, which crea_tabella registers; inserimento_record
' refuses the -1 that contatore_record returns on failure. Record inserts, updates and deletes run
' inside a transaction, and caught errors are shown in a message box and turned into a False, -1
' or Nothing result.
Imports System.Data.OleDb
Public Class manager_tabella_testata_opprtunita
    ''' <summary>
    ''' Holds the SQL text of whichever method ran last; every method except salva_importazione_xml
    ''' overwrites it before use, so it carries no state from one call to the next.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Connection string used to open a new OleDbConnection in every method and passed on to
    ''' manager_tabella_indici; it is set only by the constructor.
    ''' </summary>
    Dim stringa_di_connesione As String
    ''' <summary>
    ''' Only stores the connection string; no connection is opened until a method runs.
    ''' </summary>
    Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub


    ''' <summary>
    ''' Creates the testata_opportunita table, then registers its counter in indici through
    ''' manager_tabella_indici with id 60, number 0 and year 2019. Id 60 is the row contatore_record
    ''' reads and increments, so the two values must stay in step. Returns True only when both steps
    ''' finish without an exception; if the table already exists, the CREATE fails and the counter
    ''' is not inserted.
    ''' </summary>
    Function crea_tabella() As Boolean
        crea_tabella = False
        Dim connessione As OleDbConnection = Nothing
        Try
            ' Column types set the ranges: ids and years are INTEGER, and den_op holds up to 250
            ' characters, which also limits denominazione on insert and update.
            query = "CREATE TABLE testata_opportunita (idtest_op INTEGER,anno_op INTEGER,dal_op DATE,al_op DATE,den_op VARCHAR(250))"
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando_sql As New OleDbCommand(query, connessione)
            comando_sql.ExecuteNonQuery()
            comando_sql = Nothing

            ' With numero starting at 0, the first id that contatore_record hands out is 1.
            Dim oggetto As New tabella_indici
            With oggetto
                .id = 60
                .tabella = "testata_opportunita"
                .numero = 0
                .anno = 2019
                .contatore_per_anno = True
            End With
            Dim manager As New manager_tabella_indici(stringa_di_connesione)
            manager.inserimento_record(oggetto)
            oggetto = Nothing
            manager = Nothing
            connessione.Close()
            connessione = Nothing
            crea_tabella = True
        Catch ex As Exception
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message)
            crea_tabella = False
        End Try
        Return crea_tabella
    End Function
    ''' <summary>
    ''' Replaces imported data in one transaction. For each header in obj, the stored header and
    ''' rows with the same id and year are deleted and the header is inserted again; then every row
    ''' in objrg is inserted. All commands share transazione, so an error in any of them rolls back
    ''' the whole import. Two empty lists commit nothing and still return True.
    ''' </summary>
    Public Function salva_importazione_xml(ByVal obj As List(Of tabella_testata_opportunita), ByVal objrg As List(Of tabella_righe_opportunita)) As Boolean
        salva_importazione_xml = False
        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        ' This local variable shadows the class field query, so this method leaves that field
        ' unchanged.
        Dim query As String
        Try

            transazione = connessione.BeginTransaction

            Dim comando_cancella As OleDbCommand

            ' Deleting before inserting means a re-import of the same id and year overwrites the
            ' header instead of adding a second one. Rows are cleared here, per header, because
            ' objrg is inserted later without a delete of its own.
            For i = 0 To obj.Count - 1
                '------------------------- DELETE SUI RECORD ESISTENTI GIA PRESENTI
                'CANCELLA SULLA TABELLA DELLE OPPORTUNITA INTESTAZIONI
                comando_cancella = New OleDbCommand
                comando_cancella.Connection = connessione
                query = "DELETE FROM testata_opportunita WHERE idtest_op=@idtest_op AND anno_op=@anno_op"
                ' Parameters are added in the order of their placeholders in the SQL text, because
                ' OleDb binds parameters by position, not by name.
                aggiungi_parametro(comando_cancella, "@idtest_op", OleDbType.Integer, obj(i).id)
                aggiungi_parametro(comando_cancella, "@anno_op", OleDbType.Integer, obj(i).anno)
                comando_cancella.CommandText = query
                comando_cancella.Transaction = transazione
                comando_cancella.ExecuteNonQuery()
                comando_cancella.Dispose()
                comando_cancella = Nothing

                'CANCELLA SULLA TABELLA DELLE RIGHE DELL'OPPORTUNITA
                comando_cancella = New OleDbCommand
                comando_cancella.Connection = connessione
                query = "DELETE FROM righe_opportunita WHERE fktestatarg=@fktestatarg AND annorg=@annorg"
                aggiungi_parametro(comando_cancella, "@fktestatarg", OleDbType.Integer, obj(i).id)
                aggiungi_parametro(comando_cancella, "@annorg", OleDbType.Integer, obj(i).anno)
                comando_cancella.CommandText = query
                comando_cancella.Transaction = transazione
                comando_cancella.ExecuteNonQuery()
                comando_cancella.Dispose()
                comando_cancella = Nothing
                '-------------------------------------------------------------------
                'INSERISCO L'INTESTAZIONE
                Dim comando_inserisci As New OleDbCommand
                comando_inserisci.Connection = connessione
                query = "INSERT INTO testata_opportunita (idtest_op,anno_op,dal_op,al_op,den_op) VALUES (@idtest_op,@anno_op,@dal_op,@al_op,@den_op)"
                aggiungi_parametro(comando_inserisci, "@idtest_op", OleDbType.Integer, obj(i).id)
                aggiungi_parametro(comando_inserisci, "@anno_op", OleDbType.Integer, obj(i).anno)
                aggiungi_parametro(comando_inserisci, "@dal_op", OleDbType.Date, obj(i).dal)
                aggiungi_parametro(comando_inserisci, "@al_op", OleDbType.Date, obj(i).al)
                ' Appending an empty string turns a Nothing denominazione into an empty string
                ' before it is bound.
                aggiungi_parametro(comando_inserisci, "@den_op", OleDbType.VarChar, obj(i).denominazione & "")

                comando_inserisci.CommandText = query
                comando_inserisci.Transaction = transazione
                comando_inserisci.ExecuteNonQuery()
                comando_inserisci.Dispose()
                comando_inserisci = Nothing
            Next

            ' Rows are inserted as given and are not checked against obj; only rows belonging to
            ' headers in obj were deleted in the loop above.
            For r = 0 To objrg.Count - 1

                'INSERISCO LE RIGHE
                Dim comando_inserisci As New OleDbCommand
                comando_inserisci.Connection = connessione
                query = "INSERT INTO righe_opportunita (idrg,annorg,fktestatarg,fkartrg,prezzorg,barcoderg,tagliarg,colorerg,ivtrg) VALUES (@idrg,@annorg,@fktestatarg,@fkartrg,@prezzorg,@barcoderg,@tagliarg,@colorerg,@ivtrg)"
                aggiungi_parametro(comando_inserisci, "@idrg", OleDbType.Integer, objrg(r).idrigo)
                aggiungi_parametro(comando_inserisci, "@annorg", OleDbType.Integer, objrg(r).annorg)
                aggiungi_parametro(comando_inserisci, "@fktestatarg", OleDbType.Integer, objrg(r).fktestata_opportunita)
                aggiungi_parametro(comando_inserisci, "@fkartrg", OleDbType.Integer, objrg(r).fkarticolo)
                aggiungi_parametro(comando_inserisci, "@prezzorg", OleDbType.Double, objrg(r).prezzo)
                aggiungi_parametro(comando_inserisci, "@barcoderg", OleDbType.VarChar, objrg(r).barcode & "")
                aggiungi_parametro(comando_inserisci, "@tagliarg", OleDbType.VarChar, objrg(r).taglia & "")
                aggiungi_parametro(comando_inserisci, "@colorerg", OleDbType.VarChar, objrg(r).colore & "")
                aggiungi_parametro(comando_inserisci, "@ivtrg", OleDbType.Boolean, objrg(r).ivato)

                comando_inserisci.CommandText = query
                comando_inserisci.Transaction = transazione
                comando_inserisci.ExecuteNonQuery()
                comando_inserisci.Dispose()
                comando_inserisci = Nothing

            Next

            ' The commit is reached only after every delete and insert has succeeded, so the
            ' import applies entirely or not at all.
            transazione.Commit()
            transazione = Nothing
            connessione.Close()
            connessione = Nothing
            salva_importazione_xml = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            transazione.Rollback()
            transazione = Nothing
            connessione.Close()
            connessione = Nothing
            salva_importazione_xml = False
        End Try

        Return salva_importazione_xml
    End Function

    ''' <summary>
    ''' Inserts one header in its own transaction and, on success, calls
    ''' messaggi.conferma_inserimento. An id of -1, the failure value of contatore_record, is
    ''' refused with a message before any connection is opened. No check is made for an existing
    ''' header with the same id and year.
    ''' </summary>
    Function inserimento_record(ByVal obj As tabella_testata_opportunita) As Boolean
        inserimento_record = False
        If obj.id = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            inserimento_record = False
        Else


            Dim connessione As New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim transazione As OleDbTransaction = Nothing

            Try
                transazione = connessione.BeginTransaction
                Dim comando_inserisci As New OleDbCommand
                comando_inserisci.Connection = connessione
                query = "INSERT INTO testata_opportunita (idtest_op,anno_op,dal_op,al_op,den_op) VALUES (@idtest_op,@anno_op,@dal_op,@al_op,@den_op)"
                aggiungi_parametro(comando_inserisci, "@idtest_op", OleDbType.Integer, obj.id)
                aggiungi_parametro(comando_inserisci, "@anno_op", OleDbType.Integer, obj.anno)
                aggiungi_parametro(comando_inserisci, "@dal_op", OleDbType.Date, obj.dal)
                aggiungi_parametro(comando_inserisci, "@al_op", OleDbType.Date, obj.al)
                aggiungi_parametro(comando_inserisci, "@den_op", OleDbType.VarChar, obj.denominazione & "")
                comando_inserisci.CommandText = query
                comando_inserisci.Transaction = transazione
                comando_inserisci.ExecuteNonQuery()
                transazione.Commit()
                comando_inserisci.Dispose()
                comando_inserisci = Nothing
                transazione.Dispose()
                transazione = Nothing
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
                inserimento_record = True
                messaggi.conferma_inserimento()
            Catch ex As Exception
                transazione.Rollback()
                inserimento_record = False
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing

                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            End Try

        End If
        Return inserimento_record
    End Function

    ''' <summary>
    ''' Updates the dates and name of the header found by obj.id and obj.anno; those two values only
    ''' locate the row and are never changed. If no row matches, the UPDATE affects zero rows, and
    ''' the method still returns True and shows the update confirmation.
    ''' </summary>
    Function aggiornamento_record(ByVal obj As tabella_testata_opportunita) As Boolean
        aggiornamento_record = False
        Dim connessione As New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()

        Dim transazione As OleDbTransaction = Nothing

        Try
            transazione = connessione.BeginTransaction
            Dim comando_inserisci As New OleDbCommand
            comando_inserisci.Connection = connessione
            query = "UPDATE testata_opportunita SET dal_op=@dal_op,al_op=@al_op,den_op=@den_op WHERE idtest_op=@idtest_op AND anno_op=@anno_op"
            ' The order follows the placeholders in the UPDATE text: SET values first, WHERE key
            ' last. Because OleDb binds by position, moving id and anno to the top would bind them
            ' to dal_op and al_op.
            aggiungi_parametro(comando_inserisci, "@dal_op", OleDbType.Date, obj.dal)
            aggiungi_parametro(comando_inserisci, "@al_op", OleDbType.Date, obj.al)
            aggiungi_parametro(comando_inserisci, "@den_op", OleDbType.VarChar, obj.denominazione & "")
            aggiungi_parametro(comando_inserisci, "@idtest_op", OleDbType.Integer, obj.id)
            aggiungi_parametro(comando_inserisci, "@anno_op", OleDbType.Integer, obj.anno)
            comando_inserisci.CommandText = query
            comando_inserisci.Transaction = transazione
            comando_inserisci.ExecuteNonQuery()
            transazione.Commit()
            comando_inserisci.Dispose()
            comando_inserisci = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            aggiornamento_record = True
            messaggi.conferma_aggiornamento()
        Catch ex As Exception
            transazione.Rollback()
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return aggiornamento_record
    End Function

    ''' <summary>
    ''' After the user confirms, deletes the header and all its rows with the same id and year in
    ''' one transaction, so either both deletes apply or neither does. A key with no matching
    ''' records still commits and returns True.
    ''' </summary>
    Function elimina_record(ByVal obj As tabella_testata_opportunita) As Boolean
        elimina_record = False
        Dim risposta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' When the user declines, nothing is opened or deleted.
        If risposta = MsgBoxResult.No Then
            elimina_record = False
            Exit Function
        End If

        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing
        Try
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            transazione = connessione.BeginTransaction
            Dim comando_cancella As New OleDbCommand
            comando_cancella.Connection = connessione
            query = "DELETE FROM testata_opportunita WHERE idtest_op=@idtest_op AND anno_op=@anno_op"
            aggiungi_parametro(comando_cancella, "@idtest_op", OleDbType.Integer, obj.id)
            aggiungi_parametro(comando_cancella, "@anno_op", OleDbType.Integer, obj.anno)
            comando_cancella.CommandText = query
            comando_cancella.Transaction = transazione
            comando_cancella.ExecuteNonQuery()
            comando_cancella.Dispose()
            comando_cancella = Nothing

            'cancello righe opportunita
            'CANCELLA SULLA TABELLA DELLE RIGHE DELL'OPPORTUNITA
            comando_cancella = New OleDbCommand
            comando_cancella.Connection = connessione
            query = "DELETE FROM righe_opportunita WHERE fktestatarg=@fktestatarg AND annorg=@annorg"
            aggiungi_parametro(comando_cancella, "@fktestatarg", OleDbType.Integer, obj.id)
            aggiungi_parametro(comando_cancella, "@annorg", OleDbType.Integer, obj.anno)
            comando_cancella.CommandText = query
            comando_cancella.Transaction = transazione
            comando_cancella.ExecuteNonQuery()
            comando_cancella.Dispose()
            comando_cancella = Nothing


            transazione.Commit()

            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            elimina_record = True

        Catch ex As Exception
            transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return elimina_record
    End Function


    ''' <summary>
    ''' Reads every header, unfiltered and unordered, and maps each row to a
    ''' tabella_testata_opportunita. Returns Nothing, not an empty list, when the table has no rows
    ''' or an error is caught, so callers must check for Nothing before using the result.
    ''' </summary>
    Function elenco_record() As List(Of tabella_testata_opportunita)
        elenco_record = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim lettore_sql As OleDbDataReader = Nothing
        Try
            query = "SELECT idtest_op,anno_op,dal_op,al_op,den_op FROM testata_opportunita "
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando_sql As New OleDbCommand
            comando_sql.Connection = connessione
            comando_sql.CommandText = query
            lettore_sql = comando_sql.ExecuteReader
            If lettore_sql.HasRows Then
                Dim lista As New List(Of tabella_testata_opportunita)
                Do While lettore_sql.Read
                    Dim oggetto As New tabella_testata_opportunita
                    With oggetto
                        .id = lettore_sql("idtest_op")
                        .anno = lettore_sql("anno_op")
                        .dal = lettore_sql("dal_op")
                        .al = lettore_sql("al_op")
                        ' ToString turns a NULL den_op into an empty string; the other columns are
                        ' assigned directly and rely on implicit conversion of the reader's value.
                        .denominazione = lettore_sql("den_op").ToString

                    End With
                    lista.Add(oggetto)
                    oggetto = Nothing
                Loop

                elenco_record = lista

            End If
            lettore_sql.Close()
            lettore_sql = Nothing
            comando_sql.Dispose()
            comando_sql = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If lettore_sql IsNot Nothing Then lettore_sql.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_record = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Looks up one header by obj.id and obj.anno, ignoring the other fields of obj, and returns a
    ''' new object filled from the database. Returns Nothing when no row matches or an error is
    ''' caught.
    ''' </summary>
    Function dettagli_record(ByVal obj As tabella_testata_opportunita) As tabella_testata_opportunita
        dettagli_record = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim lettore_sql As OleDbDataReader = Nothing
        Try
            query = "SELECT idtest_op,anno_op,dal_op,al_op,den_op FROM testata_opportunita  WHERE idtest_op=@idtest_op AND anno_op=@anno_op"
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando_sql As New OleDbCommand
            ' Parameters can be added before the connection and text are set; only their order
            ' relative to the placeholders matters.
            aggiungi_parametro(comando_sql, "@idtest_op", OleDbType.Integer, obj.id)
            aggiungi_parametro(comando_sql, "@anno_op", OleDbType.Integer, obj.anno)
            comando_sql.Connection = connessione
            comando_sql.CommandText = query
            lettore_sql = comando_sql.ExecuteReader
            If lettore_sql.HasRows Then
                ' Only the first matching row is read; any further rows with the same id and year
                ' are ignored.
                lettore_sql.Read()
                Dim oggetto As New tabella_testata_opportunita
                With oggetto
                    .id = lettore_sql("idtest_op")
                    .anno = lettore_sql("anno_op")
                    .dal = lettore_sql("dal_op")
                    .al = lettore_sql("al_op")
                    .denominazione = lettore_sql("den_op").ToString

                End With
                dettagli_record = oggetto
                oggetto = Nothing
            End If
            lettore_sql.Close()
            lettore_sql = Nothing
            comando_sql.Dispose()
            comando_sql = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If lettore_sql IsNot Nothing Then lettore_sql.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_record = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Reserves the next header id. It reads numeroindice of counter 60 in indici, adds one, writes
    ''' the new value back and returns it, all in one transaction so the read and the write commit
    ''' together. For example, a stored 41 becomes 42, which is both saved and returned. Returns -1
    ''' when an error is caught, including when there is no row 60 and reading the column fails.
    ''' </summary>
    Public Function contatore_record() As Integer


        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim lettore_sql As OleDbDataReader = Nothing
        Try
            contatore_record = -1
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando_sql As New OleDbCommand
            ' The 60 here must match the id that crea_tabella registers; only numeroindice is used
            ' from the selected columns.
            query = "SELECT * FROM indici WHERE idindice=60"
            comando_sql.Connection = connessione
            comando_sql.CommandText = query
            comando_sql.Transaction = transazione
            lettore_sql = comando_sql.ExecuteReader
            Dim contatore As Integer = 0
            ' Only the first row is read, so with more than one row for idindice 60, the others
            ' are ignored.
            lettore_sql.Read()
            contatore = lettore_sql("numeroindice")
            contatore += 1
            lettore_sql.Close()
            lettore_sql = Nothing
            'aggiorno l'indice
            Dim comando_aggiorna As New OleDbCommand
            ' contatore is the Integer computed above, so it goes into the SQL text as a plain
            ' number.
            query = "UPDATE indici SET numeroindice=" & contatore & " WHERE idindice=60"
            comando_aggiorna.Connection = connessione
            comando_aggiorna.CommandText = query
            comando_aggiorna.Transaction = transazione
            comando_aggiorna.ExecuteNonQuery()
            comando_sql.Dispose()
            comando_sql = Nothing
            comando_aggiorna.Dispose()
            comando_aggiorna = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            ' The result is assigned only after the commit, so any earlier exception leaves the -1
            ' set at the start of the Try.
            contatore_record = contatore
        Catch ex As Exception
            If lettore_sql IsNot Nothing Then lettore_sql.Close()
            transazione.Rollback()
            transazione.Dispose()
            If connessione IsNot Nothing Then connessione.Dispose()
            transazione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            contatore_record = -1
        End Try

        Return contatore_record
    End Function

End Class
