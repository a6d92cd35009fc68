''' <summary>
''' Reads and writes the primanota table through OleDb, mapping each row to a tabella_prima_nota
''' object whose idpn and annopn pair picks the row in updates, deletes and detail lookups. Every
''' method opens its own connection from the string given to the constructor and releases it before
''' returning, so no connection is held between calls. Insert, update and delete each run one
''' statement inside a transaction, return True or False, and show the error text in a message box
''' on failure. The two readers join the banca table to fill the bank name, and contatore_record
''' hands out the next value of a counter kept in the indici table.
''' </summary>
Public Class manager_tabella_prima_nota
    ''' <summary>
    ''' Every method uses this as scratch space for its SQL text and assigns it fresh before
    ''' building a command, so its value between calls carries no meaning.
    ''' </summary>
    Private query As String
    Private stringa_di_connesione As String

    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub


    ' creazione della tabella prima_nota
    Public Function crea_tabella() As Boolean
        ' Any exception, including a failure to open the connection, gives False with no message
        ' box, unlike the other methods of this class.
        Dim blnret As Boolean = False
        Dim coman As OleDb.OleDbCommand
        Dim conn As OleDb.OleDbConnection = Nothing

        Try
            query = "CREATE TABLE primanota (idpn INTEGER ,annopn INTEGER,fkbancapn INTEGER,datapn DATETIME,descrizionepn MEMO,dare DOUBLE,avere DOUBLE,fktestatadocpn INTEGER)"
            conn = New OleDb.OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            coman = New OleDb.OleDbCommand(query, conn)
            coman.ExecuteNonQuery()
            coman = Nothing
            conn.Close()
            conn = Nothing
            blnret = True
        Catch ex As Exception
            ' Dispose also closes the connection if Open had succeeded, so no separate Close is
            ' needed on this path.
            If conn IsNot Nothing Then conn.Dispose()
            blnret = False
        End Try

        Return blnret

    End Function

    Public Function inserimento_record(ByVal obj As tabella_prima_nota) As Boolean

        Dim blnret As Boolean = False
        Dim trans As OleDb.OleDbTransaction = Nothing
        Dim conn As New OleDb.OleDbConnection
        Try
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            ' The transaction wraps a single INSERT so that a failed execute can be rolled back in
            ' the catch block before the connection is released.
            trans = conn.BeginTransaction
            Dim comm As New OleDb.OleDbCommand
            comm.Connection = conn

            ' scrittura della query di inserimento

            query = "INSERT INTO primanota (idpn,annopn,fkbancapn,datapn,descrizionepn,dare,avere) VALUES (@idpn,@annopn,@fkbancapn,@datapn,@descrizionepn,@dare,@avere)"
            ' OleDb binds parameters by position, not by name, so these calls must stay in the
            ' order the placeholders appear in the INSERT text: idpn, annopn, fkbancapn, datapn,
            ' descrizionepn, dare, avere.
            aggiungi_parametro(comm, "@idpn", OleDb.OleDbType.Integer, obj.id_primanota)
            aggiungi_parametro(comm, "@annopn", OleDb.OleDbType.Integer, obj.anno)

            aggiungi_parametro(comm, "@fkbancapn", OleDb.OleDbType.Integer, obj.fkbanca)
            aggiungi_parametro(comm, "@datapn", OleDb.OleDbType.Date, obj.data)

            ' LongVarChar matches the MEMO type that crea_tabella declares for descrizionepn.
            aggiungi_parametro(comm, "@descrizionepn", OleDb.OleDbType.LongVarChar, obj.descrizione)
            aggiungi_parametro(comm, "@dare", OleDb.OleDbType.Double, obj.dare)
            aggiungi_parametro(comm, "@avere", OleDb.OleDbType.Double, obj.avere)

            comm.CommandText = query
            comm.Transaction = trans
            comm.ExecuteNonQuery()
            trans.Commit()
            comm.Dispose()
            comm = Nothing

            trans.Dispose()
            trans = Nothing

            conn.Close()
            conn.Dispose()
            conn = Nothing
            blnret = True
        Catch ex As Exception

            ' Rollback runs only once BeginTransaction was reached; a failure in Open leaves trans
            ' as Nothing and skips it.
            If trans IsNot Nothing Then trans.Rollback()
            If conn IsNot Nothing Then conn.Dispose()
            blnret = False

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try

        Return blnret

    End Function
    Public Function aggiornamento_record(ByVal obj As tabella_prima_nota) As Boolean
        Dim blnret As Boolean = False
        Dim trans As OleDb.OleDbTransaction = Nothing
        Dim conn As New OleDb.OleDbConnection
        Dim comm As New OleDb.OleDbCommand

        Try
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction
            comm.Connection = conn

            ' scrittura della query di aggiornamento
            query = "UPDATE primanota SET fkbancapn=@fkbancapn,datapn=@datapn,descrizionepn=@descrizionepn,dare=@dare,avere=@avere WHERE idpn=@idpn AND annopn=@annopn"
            ' The key pair idpn and annopn sits last in the WHERE clause, so its two parameters
            ' are added last; moving them would shift every positional binding. The key itself is
            ' never changed by this method.
            aggiungi_parametro(comm, "@fkbancapn", OleDb.OleDbType.Integer, obj.fkbanca)
            aggiungi_parametro(comm, "@datapn", OleDb.OleDbType.Date, obj.data)

            aggiungi_parametro(comm, "@descrizionepn", OleDb.OleDbType.LongVarChar, obj.descrizione)
            aggiungi_parametro(comm, "@dare", OleDb.OleDbType.Double, obj.dare)
            aggiungi_parametro(comm, "@avere", OleDb.OleDbType.Double, obj.avere)
            aggiungi_parametro(comm, "@idpn", OleDb.OleDbType.Integer, obj.id_primanota)
            aggiungi_parametro(comm, "@annopn", OleDb.OleDbType.Integer, obj.anno)

            comm.CommandText = query
            comm.Transaction = trans
            ' If no row has this idpn and annopn, the statement affects zero rows and the method
            ' still returns True, because the affected count is not checked.
            comm.ExecuteNonQuery()
            trans.Commit()
            comm.Dispose()
            comm = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            blnret = True

        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            If comm IsNot Nothing Then comm.Dispose()
            If conn IsNot Nothing Then conn.Dispose()
            blnret = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return blnret

    End Function
    Public Function elimina_record(ByVal obj As tabella_prima_nota) As Boolean
        Dim blnret As Boolean = False
        Dim ris As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' The No answer returns False without touching the database, the same result a
        ' failed delete gives.
        If ris = MsgBoxResult.No Then
            blnret = False
            Return blnret
        End If
        Dim trans As OleDb.OleDbTransaction = Nothing
        Dim conn As New OleDb.OleDbConnection

        Try
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction
            Dim comm As New OleDb.OleDbCommand
            comm.Connection = conn

            ' scrittura della query di cancellazione

            query = "DELETE FROM primanota  WHERE idpn=@idpn AND annopn=@annopn"
            ' Both key parts are needed, in this order, because the WHERE clause names idpn before
            ' annopn and OleDb binds by position.
            aggiungi_parametro(comm, "@idpn", OleDb.OleDbType.Integer, obj.id_primanota)
            aggiungi_parametro(comm, "@annopn", OleDb.OleDbType.Integer, obj.anno)

            comm.CommandText = query
            comm.Transaction = trans
            comm.ExecuteNonQuery()
            trans.Commit()
            comm.Dispose()
            comm = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            blnret = True
        Catch ex As Exception

            If trans IsNot Nothing Then trans.Rollback()
            If conn IsNot Nothing Then conn.Dispose()
            blnret = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try

        Return blnret

    End Function
    ' elenco di tutte le righe compresa fra due date 
    Public Function elenco_record(ByVal dal As Date, ByVal al As Date, ByVal obj As tabella_prima_nota) As List(Of tabella_prima_nota)
        Dim lista As List(Of tabella_prima_nota) = Nothing
        Dim conn As OleDb.OleDbConnection = Nothing
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
            Dim comm As OleDb.OleDbCommand
            ' The LEFT JOIN keeps entries whose fkbancapn has no matching banca row; for those
            ' dsbanca is DBNull, which ToString below turns into an empty string.
            query = "SELECT idpn,annopn,fkbancapn,banca.descrizione_banca AS dsbanca,datapn,descrizionepn,dare ,avere " _
                  & "FROM primanota  LEFT JOIN banca ON banca.id_banca=primanota.fkbancapn"
            ' aggiunta della clausola Where
            query = query & " WHERE datapn BETWEEN  #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "#"

            ' The dates above are inlined as Jet literals between # signs in month, day, year
            ' order, so day 5 of month 3 is written 03/05 followed by the year, and BETWEEN
            ' includes both ends. From obj only fkbanca is used: a value above zero narrows the
            ' list to that bank, while 0 lists every bank.
            If obj.fkbanca > 0 Then
                query = query & " AND fkbancapn=" & obj.fkbanca

            End If

            ' aggiungere l'ordinamento

            query = query & " ORDER BY datapn"

            conn = New OleDb.OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            comm = New OleDb.OleDbCommand
            comm.Connection = conn
            comm.CommandText = query
            reader = comm.ExecuteReader
            ' lista stays Nothing when the query finds no rows, so callers get Nothing rather than
            ' an empty list, the same result as after an error.
            If reader.HasRows Then
                lista = New List(Of tabella_prima_nota)
                While reader.Read
                    Dim ogg As New tabella_prima_nota
                    With ogg

                        ' CInt and CDbl throw on DBNull, so a row with a null key, year, bank id
                        ' or amount sends the whole call to the catch block and discards the rows
                        ' already read.
                        .id_primanota = CInt(reader("idpn"))
                        .anno = CInt(reader("annopn"))
                        .fkbanca = CInt(reader("fkbancapn"))

                        .denominazione_banca = reader("dsbanca").ToString
                        .data = CDate(reader("datapn"))

                        .descrizione = reader("descrizionepn")
                        .dare = CDbl(reader("dare"))
                        .avere = CDbl(reader("avere"))
                    End With

                    lista.Add(ogg)
                    ogg = Nothing
                End While
            End If
            reader.Close()
            reader = Nothing
            comm.Dispose()
            comm = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If conn IsNot Nothing Then conn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            ' Any partly filled list is dropped, so a failure always yields Nothing.
            lista = Nothing

        End Try

        Return lista

    End Function
    ''' <summary>
    ''' Looks up one entry by the idpn and annopn of obj and returns a new object, leaving obj
    ''' unchanged; Nothing means no match or an error.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_prima_nota) As tabella_prima_nota
        Dim ogg As tabella_prima_nota = Nothing
        Dim conn As OleDb.OleDbConnection = Nothing
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try

            Dim comm As OleDb.OleDbCommand
            query = "SELECT idpn,annopn,fkbancapn,banca.descrizione_banca AS dsbanca,datapn,descrizionepn,dare ,avere " _
                  & "FROM primanota  LEFT JOIN banca ON banca.id_banca=primanota.fkbancapn"

            ' aggiunta della clausola Where
            query = query & " WHERE idpn=@idpn AND annopn=@annopn"

            conn = New OleDb.OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            comm = New OleDb.OleDbCommand
            ' aggiunta dei parametri
            aggiungi_parametro(comm, "@idpn", OleDb.OleDbType.Integer, obj.id_primanota)
            aggiungi_parametro(comm, "@annopn", OleDb.OleDbType.Integer, obj.anno)
            comm.Connection = conn
            comm.CommandText = query
            reader = comm.ExecuteReader
            If reader.HasRows Then
                ' Only the first matching row is read; further rows with the same key pair are
                ' ignored.
                reader.Read()
                ogg = New tabella_prima_nota
                With ogg
                    .id_primanota = CInt(reader("idpn"))
                    .anno = CInt(reader("annopn"))
                    .fkbanca = CInt(reader("fkbancapn"))

                    .denominazione_banca = reader("dsbanca").ToString
                    .data = CDate(reader("datapn"))

                    .descrizione = reader("descrizionepn")
                    .dare = CDbl(reader("dare"))
                    .avere = CDbl(reader("avere"))
                End With
                ' The function name serves as the return variable and stays Nothing when no row
                ' matched; ogg is cleared only after the result already holds the object.
                dettagli_record = ogg
                ogg = Nothing
            End If

            reader.Close()
            reader = Nothing
            comm.Dispose()
            comm = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If conn IsNot Nothing Then conn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_record = Nothing

        End Try


        Return dettagli_record

    End Function
    ''' <summary>
    ''' Returns the next value of the counter stored in the indici row with idindice 37 and saves it
    ''' back, or -1 on failure; for example, a stored numeroindice of 41 is written back as 42 and
    ''' 42 is returned.
    ''' </summary>
    Public Function contatore_record(ByVal anno As Integer) As Integer
        Dim codice As Integer
        Dim trans As OleDb.OleDbTransaction = Nothing
        Dim connessione As OleDb.OleDbConnection = Nothing
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
            codice = -1
            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            ' The read and the write share one transaction, so a failure between them rolls back
            ' and leaves the stored counter unchanged.
            trans = connessione.BeginTransaction
            Dim comando_select As OleDb.OleDbCommand
            comando_select = New OleDb.OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=37"
            comando_select.Connection = connessione
            comando_select.CommandText = query
            comando_select.Transaction = trans

            reader = comando_select.ExecuteReader

            codice = 0
            ' If the indici row is missing, Read returns False and reading numeroindice throws, so
            ' the call ends in the catch block and returns -1.
            reader.Read()
            codice = CInt(reader("numeroindice"))
            codice = codice + 1
            reader.Close()
            reader = Nothing
            Dim comando_update As OleDb.OleDbCommand
            comando_update = New OleDb.OleDbCommand
            ' The new value is an Integer concatenated into the text, so it needs no quoting or
            ' parameter.
            query = "UPDATE indici SET numeroindice=" & codice & " WHERE idindice=37"
            comando_update.Connection = connessione
            comando_update.CommandText = query
            comando_update.Transaction = trans
            comando_update.ExecuteNonQuery()
            comando_select.Dispose()
            comando_select = Nothing

            comando_update.Dispose()
            comando_update = Nothing

            trans.Commit()
            trans.Dispose()
            trans = Nothing

            connessione.Dispose()
            connessione.Close()
            connessione = Nothing

            contatore_record = codice

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If trans IsNot Nothing Then
                trans.Rollback()
                trans.Dispose()
                trans = Nothing
            End If
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            contatore_record = -1


        End Try
        Return contatore_record


    End Function

End Class
