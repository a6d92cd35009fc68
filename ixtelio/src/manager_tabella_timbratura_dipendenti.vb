''' <summary>
''' Reads and writes rows of the timbratura_dipendenti table through OleDb. Each row has three
''' integer columns and thirteen date/time columns: the day, four entry/exit pairs and four totals.
''' Every method opens its own connection from the string given to the constructor, runs one or two
''' statements and closes it, so no connection outlives a call. Writes run inside a transaction that
''' is committed on success and rolled back in the handler; errors inside the Try blocks appear in a
''' message box and come back as False, -1 or Nothing instead of being rethrown. contatore_record
''' hands out the next id from the indici row that crea_tabella seeds, and rows are addressed by the
''' pair id_timb and anno_timb.
''' </summary>
Public Class manager_tabella_timbratura_dipendenti
    ''' <summary>
    ''' Holds only the last SQL text built; every method overwrites it before running, so its value
    ''' between calls carries no meaning.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Fixed at construction and used to open a fresh connection in every method.
    ''' </summary>
    Private stringa_di_connesione As String

    ''' <summary>
    ''' Keeps only the string; no connection is opened until a method runs.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        Me.stringa_di_connesione = connection_string
    End Sub



    ''' <summary>
    ''' Returns the total number of rows, or -1 if opening or querying fails. ExecuteScalar returns
    ''' an Object that is converted implicitly to Integer on assignment.
    ''' </summary>
    Public Function conta_documenti() As Integer
        conta_documenti = 0

        Try
            ' There is no WHERE clause, so rows of all years and all employees are counted
            ' together.
            query = "SELECT COUNT(*) FROM timbratura_dipendenti"
            Dim command As System.Data.OleDb.OleDbCommand
            Dim connection As New System.Data.OleDb.OleDbConnection
            connection.ConnectionString = stringa_di_connesione
            connection.Open()
            command = New System.Data.OleDb.OleDbCommand
            command.Connection = connection
            command.CommandText = query
            conta_documenti = command.ExecuteScalar
            command.Dispose()
            command = Nothing
            connection.Close()
            connection.Dispose()
            connection = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' -1 can never be a real count, so callers can tell a failure apart from an empty
            ' table, which gives 0.
            conta_documenti = -1
        End Try
        Return conta_documenti
    End Function


    ''' <summary>
    ''' Deletes every row whose anno_timb equals the given year in one transaction, with no
    ''' confirmation prompt, unlike elimina_record. Returns True once the statement commits, even if
    ''' no row matched; returns False after a rollback and an error message.
    ''' </summary>
    Public Function elimina_anno_esercizio(ByVal anno_esercizio As Integer) As Boolean
        elimina_anno_esercizio = False
        Dim transazione As System.Data.OleDb.OleDbTransaction = Nothing
        Dim connessione As System.Data.OleDb.OleDbConnection = Nothing
        Try
            Dim comando As System.Data.OleDb.OleDbCommand
            connessione = New System.Data.OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            comando = New System.Data.OleDb.OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM timbratura_dipendenti "
            query = query & " WHERE anno_timb=" & anno_esercizio
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            ' Commit has to come before the transaction and connection are disposed; disposing an
            ' uncommitted transaction would leave the delete undone.
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            elimina_anno_esercizio = True
        Catch ex As Exception
            ' Rollback runs only if BeginTransaction had succeeded; if Open failed, transazione is
            ' still Nothing and only the connection is released.
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            elimina_anno_esercizio = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return elimina_anno_esercizio


    End Function

    ''' <summary>
    ''' Creates the table, then registers its counter row through manager_tabella_indici. If the
    ''' table already exists, the CREATE throws, the counter row is not added and False is returned
    ''' with no message. The Boolean from inserimento_record is ignored, so True means the CREATE
    ''' succeeded and that call did not throw. The connection is opened before the Try, so a failure
    ''' to open reaches the caller as an exception rather than as False.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim connessione As System.Data.OleDb.OleDbConnection
        crea_tabella = False
        connessione = New System.Data.OleDb.OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try

            ' Apart from id_timb, anno_timb and fkdip_timb, every column including the four totals
            ' is DATE, so all times and totals are stored as date/time values.
            query = "CREATE TABLE timbratura_dipendenti (id_timb INTEGER,anno_timb INTEGER,fkdip_timb INTEGER ,data_timb DATE,e1 DATE,u1 DATE,e2 DATE,u2 DATE,e3 DATE,u3 DATE,e4 DATE,u4 DATE,ord_timb DATE,strord_timb DATE,ass_timb DATE,olv DATE)"
            Dim comando As New System.Data.OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            ' The connection is closed before the index insert because manager_tabella_indici
            ' receives only the connection string, not this connection.
            connessione.Close()
            connessione = Nothing
            Dim obj_indice As New tabella_indici
            With obj_indice
                ' 55 is the same idindice that contatore_record reads and increments, so this row
                ' has to exist before the first id is requested; numero 0 is its starting value.
                .id = 55
                .tabella = "timbratura_dipendenti"
                .numero = 0
                .anno = 2019
                .contatore_per_anno = True
            End With
            Dim manager_indice As New manager_tabella_indici(stringa_di_connesione)
            manager_indice.inserimento_record(obj_indice)

            obj_indice = Nothing
            manager_indice = Nothing
            crea_tabella = True
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
            crea_tabella = False
        End Try
        Return crea_tabella
    End Function

    ''' <summary>
    ''' Inserts one row with all sixteen columns in a single transaction, using the id already set
    ''' on obj. An id of -1, the value contatore_record returns on failure, is refused with a
    ''' message.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_timbratura_dipendenti) As Boolean
        inserimento_record = False
        ' The check runs before any connection is opened, so a refused call touches no table.
        If obj.id_timbratura = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            inserimento_record = False
            Exit Function
        End If
        Dim transazione As System.Data.OleDb.OleDbTransaction = Nothing
        Dim connessione As System.Data.OleDb.OleDbConnection = Nothing
        Try
            connessione = New System.Data.OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As New System.Data.OleDb.OleDbCommand
            comando.Connection = connessione
            ' OleDb binds parameters by position, not by name, so the calls below must stay in the
            ' same order as the placeholders in this VALUES list; moving one shifts every later
            ' value into the wrong column.
            query = "INSERT INTO timbratura_dipendenti (id_timb,anno_timb,fkdip_timb,data_timb,e1,u1,e2,u2,e3,u3,e4,u4,ord_timb,strord_timb,ass_timb,olv) VALUES (@id_timb,@anno_timb,@fkdip_timb,@data_timb,@e1,@u1,@e2,@u2,@e3,@u3,@e4,@u4,@ord_timb,@strord_timb,@ass_timb,@olv)"
            ' The first four values are bound as given, with no NULL fallback; only the entry/exit
            ' and total columns can end up NULL.
            aggiungi_parametro(comando, "@id_timb", OleDb.OleDbType.Integer, obj.id_timbratura)
            aggiungi_parametro(comando, "@anno_timb", OleDb.OleDbType.Integer, obj.anno)
            aggiungi_parametro(comando, "@fkdip_timb", OleDb.OleDbType.Integer, obj.fk_dipendente)
            aggiungi_parametro(comando, "@data_timb", OleDb.OleDbType.Date, obj.data)
            ' Each optional time goes through IsDate. A value that reads as a date is passed as an
            ' OleDb Date parameter, and anything else, such as Nothing or an empty string, is
            ' stored as NULL, so an unused entry/exit pair leaves its columns empty.
            If IsDate(obj.entrata_1) Then
                aggiungi_parametro(comando, "@e1", OleDb.OleDbType.Date, obj.entrata_1)
            Else
                comando.Parameters.AddWithValue("@e1", DBNull.Value)
            End If

            If IsDate(obj.uscita_1) Then
                aggiungi_parametro(comando, "@u1", OleDb.OleDbType.Date, obj.uscita_1)
            Else
                comando.Parameters.AddWithValue("@u1", DBNull.Value)
            End If

            If IsDate(obj.entrata_2) Then
                aggiungi_parametro(comando, "@e2", OleDb.OleDbType.Date, obj.entrata_2)
            Else
                comando.Parameters.AddWithValue("@e2", DBNull.Value)
            End If

            If IsDate(obj.uscita_2) Then
                aggiungi_parametro(comando, "@u2", OleDb.OleDbType.Date, obj.uscita_2)
            Else
                comando.Parameters.AddWithValue("@u2", DBNull.Value)
            End If

            If IsDate(obj.entrata_3) Then
                aggiungi_parametro(comando, "@e3", OleDb.OleDbType.Date, obj.entrata_3)
            Else
                comando.Parameters.AddWithValue("@e3", DBNull.Value)
            End If
            If IsDate(obj.uscita_3) Then
                aggiungi_parametro(comando, "@u3", OleDb.OleDbType.Date, obj.uscita_3)
            Else
                comando.Parameters.AddWithValue("@u3", DBNull.Value)
            End If
            If IsDate(obj.entrata_4) Then
                aggiungi_parametro(comando, "@e4", OleDb.OleDbType.Date, obj.entrata_4)
            Else
                comando.Parameters.AddWithValue("@e4", DBNull.Value)
            End If
            If IsDate(obj.uscita_4) Then
                aggiungi_parametro(comando, "@u4", OleDb.OleDbType.Date, obj.uscita_4)
            Else
                comando.Parameters.AddWithValue("@u4", DBNull.Value)
            End If


            If IsDate(obj.ordinarie) Then
                aggiungi_parametro(comando, "@ord_timb", OleDb.OleDbType.Date, obj.ordinarie)
            Else
                comando.Parameters.AddWithValue("@ord_timb", DBNull.Value)
            End If

            If IsDate(obj.straordinarie) Then
                aggiungi_parametro(comando, "@strord_timb", OleDb.OleDbType.Date, obj.straordinarie)
            Else
                comando.Parameters.AddWithValue("@strord_timb", DBNull.Value)
            End If

            If IsDate(obj.assenza) Then
                aggiungi_parametro(comando, "@ass_timb", OleDb.OleDbType.Date, obj.assenza)
            Else
                comando.Parameters.AddWithValue("@ass_timb", DBNull.Value)
            End If

            If IsDate(obj.ore_lavorate) Then
                aggiungi_parametro(comando, "@olv", OleDb.OleDbType.Date, obj.ore_lavorate)
            Else
                comando.Parameters.AddWithValue("@olv", DBNull.Value)
            End If

            ' CommandText is set after the parameters are added; only the final state of the
            ' command matters when ExecuteNonQuery runs.
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            inserimento_record = True
        Catch ex As Exception
            ' The rollback leaves no partial row, but an id already taken from contatore_record
            ' stays consumed, because that counter was committed in its own transaction.
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            inserimento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return inserimento_record
    End Function

    ''' <summary>
    ''' Rewrites every column except id_timb and anno_timb for the row matching that pair, so those
    ''' two can never be changed here. True means the statement committed, even if no row matched.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_timbratura_dipendenti) As Boolean
        aggiornamento_record = False
        Dim transazione As System.Data.OleDb.OleDbTransaction = Nothing
        Dim connessione As System.Data.OleDb.OleDbConnection = Nothing
        Try
            connessione = New System.Data.OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As New System.Data.OleDb.OleDbCommand
            comando.Connection = connessione
            ' The two key values are concatenated into the WHERE clause instead of being bound.
            ' Only the fourteen SET placeholders get parameters, and positional binding requires
            ' them to be added in the order of the SET list.
            query = "UPDATE timbratura_dipendenti SET fkdip_timb=@fkdip_timb,data_timb=@data_timb,e1=@e1,u1=@u1,e2=@e2,u2=@u2,e3=@e3,u3=@u3,e4=@e4,u4=@u4,ord_timb=@ord_timb,strord_timb=@strord_timb,ass_timb=@ass_timb,olv=@olv WHERE id_timb=" & obj.id_timbratura & " AND anno_timb=" & obj.anno

            aggiungi_parametro(comando, "@fkdip_timb", OleDb.OleDbType.Integer, obj.fk_dipendente)
            aggiungi_parametro(comando, "@data_timb", OleDb.OleDbType.Date, obj.data)
            ' The same IsDate rule as in inserimento_record applies, so passing a non-date value
            ' clears a time previously stored in that column.
            If IsDate(obj.entrata_1) Then
                aggiungi_parametro(comando, "@e1", OleDb.OleDbType.Date, obj.entrata_1)
            Else
                comando.Parameters.AddWithValue("@e1", DBNull.Value)
            End If

            If IsDate(obj.uscita_1) Then
                aggiungi_parametro(comando, "@u1", OleDb.OleDbType.Date, obj.uscita_1)
            Else
                comando.Parameters.AddWithValue("@u1", DBNull.Value)
            End If

            If IsDate(obj.entrata_2) Then
                aggiungi_parametro(comando, "@e2", OleDb.OleDbType.Date, obj.entrata_2)
            Else
                comando.Parameters.AddWithValue("@e2", DBNull.Value)
            End If

            If IsDate(obj.uscita_2) Then
                aggiungi_parametro(comando, "@u2", OleDb.OleDbType.Date, obj.uscita_2)
            Else
                comando.Parameters.AddWithValue("@u2", DBNull.Value)
            End If

            If IsDate(obj.entrata_3) Then
                aggiungi_parametro(comando, "@e3", OleDb.OleDbType.Date, obj.entrata_3)
            Else
                comando.Parameters.AddWithValue("@e3", DBNull.Value)
            End If
            If IsDate(obj.uscita_3) Then
                aggiungi_parametro(comando, "@u3", OleDb.OleDbType.Date, obj.uscita_3)
            Else
                comando.Parameters.AddWithValue("@u3", DBNull.Value)
            End If
            If IsDate(obj.entrata_4) Then
                aggiungi_parametro(comando, "@e4", OleDb.OleDbType.Date, obj.entrata_4)
            Else
                comando.Parameters.AddWithValue("@u4", DBNull.Value)
            End If
            If IsDate(obj.uscita_4) Then
                aggiungi_parametro(comando, "@u4", OleDb.OleDbType.Date, obj.uscita_4)
            Else
                comando.Parameters.AddWithValue("@u4", DBNull.Value)
            End If


            If IsDate(obj.ordinarie) Then
                aggiungi_parametro(comando, "@ord_timb", OleDb.OleDbType.Date, obj.ordinarie)
            Else
                comando.Parameters.AddWithValue("@ord_timb", DBNull.Value)
            End If

            If IsDate(obj.straordinarie) Then
                aggiungi_parametro(comando, "@strord_timb", OleDb.OleDbType.Date, obj.straordinarie)
            Else
                comando.Parameters.AddWithValue("@strord_timb", DBNull.Value)
            End If

            If IsDate(obj.assenza) Then
                aggiungi_parametro(comando, "@ass_timb", OleDb.OleDbType.Date, obj.assenza)
            Else
                comando.Parameters.AddWithValue("@ass_timb", DBNull.Value)
            End If

            If IsDate(obj.ore_lavorate) Then
                aggiungi_parametro(comando, "@olv", OleDb.OleDbType.Date, obj.ore_lavorate)
            Else
                comando.Parameters.AddWithValue("@olv", DBNull.Value)
            End If
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            aggiornamento_record = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornamento_record
    End Function

    ''' <summary>
    ''' Deletes the row matching the id_timb and anno_timb of obj after a Yes/No prompt. Answering
    ''' No returns False without opening a connection, so False can mean either a refusal or an
    ''' error.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_timbratura_dipendenti) As Boolean
        elimina_record = False

        Dim risposta As Integer
        risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If risposta = vbNo Then
            elimina_record = False
            Return elimina_record
        End If
        Dim transazione As System.Data.OleDb.OleDbTransaction = Nothing
        Dim connessione As System.Data.OleDb.OleDbConnection = Nothing
        Try
            connessione = New System.Data.OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As New System.Data.OleDb.OleDbCommand
            comando.Connection = connessione
            ' Only id_timbratura and anno are read from obj; its other fields play no part in the
            ' delete.
            query = "DELETE FROM timbratura_dipendenti  WHERE id_timb=" & obj.id_timbratura & " AND anno_timb=" & obj.anno
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            elimina_record = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return elimina_record
    End Function

    ''' <summary>
    ''' Returns the rows whose data_timb lies between dal and al, both ends included by BETWEEN,
    ''' each joined to its employee's denominazione_dip. Returns Nothing rather than an empty list
    ''' when no row matches or an error occurs, so callers must test for Nothing before iterating.
    ''' </summary>
    Public Function elenco_record(ByVal dal As Date, ByVal al As Date, ByVal idsogg As Integer) As List(Of tabella_timbratura_dipendenti)
        elenco_record = Nothing
        Dim connessione As System.Data.OleDb.OleDbConnection = Nothing
        Dim lettore As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            ' In a # date literal the month comes first, hence the MM/dd/yyyy format. Only the day
            ' part is written, so the range ends at midnight of al, and a data_timb carrying a
            ' later time on that day falls outside.
            query = "SELECT id_timb ,anno_timb,fkdip_timb,data_timb,e1,u1,e2,u2,e3,u3,e4,u4,ord_timb,strord_timb,ass_timb,olv,anagrafica_dipendenti.denominazione_dip AS dndip FROM timbratura_dipendenti   LEFT JOIN anagrafica_dipendenti ON anagrafica_dipendenti.id_dip=timbratura_dipendenti.fkdip_timb WHERE data_timb BETWEEN  #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "# "

            ' A positive idsogg narrows the list to that employee and adds no ORDER BY, leaving
            ' row order to the database. Zero or a negative value lists every employee sorted by
            ' data_timb.
            If idsogg > 0 Then
                query = query & "  AND fkdip_timb=" & idsogg

            Else
                query = query & " ORDER BY data_timb"
            End If
            connessione = New System.Data.OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando As New System.Data.OleDb.OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            lettore = comando.ExecuteReader
            ' The list is created only when the reader has rows, which is why an empty result
            ' comes back as Nothing.
            If lettore.HasRows Then
                elenco_record = New List(Of tabella_timbratura_dipendenti)
                ' One new object is built per row and appended in the order the reader yields the
                ' rows.
                Do While lettore.Read
                    Dim obj As New tabella_timbratura_dipendenti
                    With obj
                        .id_timbratura = lettore("id_timb")
                        .anno = lettore("anno_timb").ToString
                        .fk_dipendente = lettore("fkdip_timb").ToString
                        .data = lettore("data_timb")
                        ' Because of the LEFT JOIN, a row whose fkdip_timb matches no
                        ' anagrafica_dipendenti row is still returned; dndip is then DBNull, and
                        ' ToString turns it into an empty string.
                        .denominazione_dipendente = lettore("dndip").ToString
                        ' A NULL column reads as DBNull, whose ToString is the empty string;
                        ' IsDate("") is False, so the property is set to Nothing. A stored time is
                        ' assigned in its string form.
                        If IsDate(lettore("e1").ToString) Then
                            .entrata_1 = lettore("e1").ToString
                        Else
                            .entrata_1 = Nothing
                        End If

                        If IsDate(lettore("u1").ToString) Then
                            .uscita_1 = lettore("u1").ToString
                        Else
                            .uscita_1 = Nothing
                        End If
                        If IsDate(lettore("e2").ToString) Then
                            .entrata_2 = lettore("e2").ToString
                        Else
                            .entrata_2 = Nothing
                        End If

                        If IsDate(lettore("u2").ToString) Then
                            .uscita_2 = lettore("u2").ToString
                        Else
                            .uscita_2 = Nothing
                        End If
                        If IsDate(lettore("e3").ToString) Then
                            .entrata_3 = lettore("e3").ToString
                        Else
                            .entrata_3 = Nothing
                        End If
                        If IsDate(lettore("u3").ToString) Then
                            .uscita_3 = lettore("u3").ToString
                        Else
                            .uscita_3 = Nothing
                        End If
                        If IsDate(lettore("e4").ToString) Then
                            .entrata_4 = lettore("e4").ToString
                        Else
                            .entrata_4 = Nothing
                        End If
                        If IsDate(lettore("u4").ToString) Then
                            .uscita_4 = lettore("u4").ToString
                        Else
                            .uscita_4 = Nothing
                        End If
                        If IsDate(lettore("ord_timb").ToString) Then
                            .ordinarie = lettore("ord_timb").ToString
                        Else
                            .ordinarie = Nothing
                        End If
                        If IsDate(lettore("strord_timb").ToString) Then
                            .straordinarie = lettore("strord_timb").ToString
                        Else
                            .straordinarie = Nothing
                        End If
                        If IsDate(lettore("ass_timb").ToString) Then
                            .assenza = lettore("ass_timb").ToString
                        Else
                            .assenza = Nothing
                        End If
                        If IsDate(lettore("olv").ToString) Then
                            .ore_lavorate = lettore("olv").ToString
                        Else
                            .ore_lavorate = Nothing
                        End If

                    End With
                    elenco_record.Add(obj)
                    obj = Nothing
                Loop
            End If
            ' This path closes the reader before the command and the connection; on failure, the
            ' handler closes it separately.
            lettore.Close()
            lettore = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If lettore IsNot Nothing Then lettore.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_record = Nothing
        End Try
        Return elenco_record
    End Function

    ''' <summary>
    ''' Loads the row whose id_timb and anno_timb match those of obj and returns it as a new object;
    ''' obj itself is not filled in. Returns Nothing when no row matches or on error. Only the first
    ''' row read is used.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_timbratura_dipendenti) As tabella_timbratura_dipendenti
        dettagli_record = Nothing
        Dim oggetto As tabella_timbratura_dipendenti
        Try
            query = "SELECT id_timb ,anno_timb,fkdip_timb,data_timb,e1,u1,e2,u2,e3,u3,e4,u4,ord_timb,strord_timb,ass_timb,olv,anagrafica_dipendenti.denominazione_dip AS dndip FROM timbratura_dipendenti   LEFT JOIN anagrafica_dipendenti ON anagrafica_dipendenti.id_dip=timbratura_dipendenti.fkdip_timb WHERE id_timb =" & obj.id_timbratura & " AND anno_timb=" & obj.anno
            Dim connessione As New System.Data.OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando As New System.Data.OleDb.OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            Dim lettore As System.Data.OleDb.OleDbDataReader
            lettore = comando.ExecuteReader
            ' oggetto is created before the row check but is returned only when a row exists.
            oggetto = New tabella_timbratura_dipendenti
            If lettore.HasRows Then
                lettore.Read()
                With oggetto
                    ' anno and fk_dipendente are read through ToString and assigned, relying on
                    ' implicit conversion to their property types.
                    .id_timbratura = lettore("id_timb")
                    .anno = lettore("anno_timb").ToString
                    .fk_dipendente = lettore("fkdip_timb").ToString
                    .denominazione_dipendente = lettore("dndip").ToString
                    .data = lettore("data_timb")
                    If IsDate(lettore("e1").ToString) Then
                        .entrata_1 = lettore("e1").ToString
                    Else
                        .entrata_1 = Nothing
                    End If

                    If IsDate(lettore("u1").ToString) Then
                        .uscita_1 = lettore("u1").ToString
                    Else
                        .uscita_1 = Nothing
                    End If
                    If IsDate(lettore("e2").ToString) Then
                        .entrata_2 = lettore("e2").ToString
                    Else
                        .entrata_2 = Nothing
                    End If

                    If IsDate(lettore("u2").ToString) Then
                        .uscita_2 = lettore("u2").ToString
                    Else
                        .uscita_2 = Nothing
                    End If
                    If IsDate(lettore("e3").ToString) Then
                        .entrata_3 = lettore("e3").ToString
                    Else
                        .entrata_3 = Nothing
                    End If
                    If IsDate(lettore("u3").ToString) Then
                        .uscita_3 = lettore("u3").ToString
                    Else
                        .uscita_3 = Nothing
                    End If
                    If IsDate(lettore("e4").ToString) Then
                        .entrata_4 = lettore("e4").ToString
                    Else
                        .entrata_4 = Nothing
                    End If
                    If IsDate(lettore("u4").ToString) Then
                        .uscita_4 = lettore("u4").ToString
                    Else
                        .uscita_4 = Nothing
                    End If
                    If IsDate(lettore("ord_timb").ToString) Then
                        .ordinarie = lettore("ord_timb").ToString
                    Else
                        .ordinarie = Nothing
                    End If
                    If IsDate(lettore("strord_timb").ToString) Then
                        .straordinarie = lettore("strord_timb").ToString
                    Else
                        .straordinarie = Nothing
                    End If
                    If IsDate(lettore("ass_timb").ToString) Then
                        .assenza = lettore("ass_timb").ToString
                    Else
                        .assenza = Nothing
                    End If
                    If IsDate(lettore("olv").ToString) Then
                        .ore_lavorate = lettore("olv").ToString
                    Else
                        .ore_lavorate = Nothing
                    End If

                End With

                dettagli_record = oggetto
            End If
            lettore.Close()
            lettore = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            dettagli_record = Nothing
        End Try
        Return dettagli_record
    End Function

    ''' <summary>
    ''' Reserves the next row id. It reads numeroindice from the indici row with idindice 55, adds
    ''' one, writes the new value back and returns it, all in one transaction so the read and the
    ''' write commit together. For example, a stored 41 becomes 42, and 42 is returned. Returns -1
    ''' on any failure, including a missing row.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim transazione As System.Data.OleDb.OleDbTransaction = Nothing
        Dim connessione As System.Data.OleDb.OleDbConnection = Nothing
        Dim lettore As System.Data.OleDb.OleDbDataReader = Nothing
        Try
            contatore_record = -1

            connessione = New System.Data.OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As New System.Data.OleDb.OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=55"
            comando.Connection = connessione
            comando.CommandText = query
            comando.Transaction = transazione

            lettore = comando.ExecuteReader
            Dim cont As Integer = 0
            ' If no row has idindice 55, Read returns False and reading numeroindice on the next
            ' line throws, which ends in the handler with -1.
            lettore.Read()
            cont = lettore("numeroindice")
            cont = cont + 1
            ' The reader must be closed before comando1 runs, because an OleDb connection cannot
            ' execute another command while a data reader on it is open.
            lettore.Close()
            lettore = Nothing
            Dim comando1 As New System.Data.OleDb.OleDbCommand
            ' The new value is written as literal text into an existing row; nothing is ever
            ' inserted here, so the row seeded by crea_tabella must already be present.
            query = "UPDATE indici SET numeroindice=" & cont & " WHERE idindice=55"
            comando1.Connection = connessione
            comando1.CommandText = query
            comando1.Transaction = transazione
            comando1.ExecuteNonQuery()
            comando.Dispose()
            comando = Nothing
            comando1.Dispose()
            comando1 = Nothing
            ' The commit happens only after the update succeeds; if the update throws, the
            ' rollback in the handler keeps the stored number unchanged and no id is handed out.
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            ' The result is set only after the commit, so any positive value returned is one the
            ' stored counter already reflects.
            contatore_record = cont
        Catch ex As Exception
            If lettore IsNot Nothing Then lettore.Close()
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            transazione = Nothing
            If connessione IsNot Nothing Then connessione.Dispose()
            ' The message appears here before -1 is returned; if the caller then passes that -1 to
            ' inserimento_record, a second message follows there.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            contatore_record = -1
        End Try
        Return contatore_record
    End Function

End Class
