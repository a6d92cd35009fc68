''' <summary>
''' Stores and reads countries in the nazioni table through OleDb. Each public method opens its own
''' connection from the string given to the constructor and releases it before returning. Insert and
''' update first run the record through campi_obbligatori. Each write then runs one parameterised
''' statement inside a transaction that is committed on success and rolled back on an exception.
''' Caught errors are shown in a message box and reported by False, Nothing or -1, except in
''' crea_tabella, which fails silently. contatore_record hands out new ids from a stored counter,
''' and inserimento_record rejects the -1 it returns on failure.
''' </summary>
Public Class manager_tabella_nazioni
    ''' <summary>
    ''' Holds the SQL text of the most recent call; every method overwrites it before running, so it
    ''' never carries state from one call to the next.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor; no connection is kept open between calls, each method builds a
    ''' fresh one from this string.
    ''' </summary>
    Private stringa_di_connesione As String
    ''' <summary>
    ''' Returns True when a required field is missing, so True means reject, and shows a warning for
    ''' the first missing field only. Because VB compares a Nothing string as equal to "", an unset
    ''' denominazione is caught here as well as an empty one.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_nazioni) As Boolean
        Dim errore_nei_campi As Boolean = False
        If obj.id_nazione = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            errore_nei_campi = True
            Return errore_nei_campi
        End If
        If obj.denominazione = "" Then
            MsgBox("Campo denominazione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            errore_nei_campi = True
            Return errore_nei_campi
        End If
        Return errore_nei_campi
    End Function
    Public Sub New(ByVal connection_string As String)
        Me.stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Creates the nazioni table with an integer primary key and a name of up to 250 characters.
    ''' Any exception is swallowed and only turns into False, with no message shown, unlike the
    ''' other methods.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim risultato As Boolean = False
        Dim connessione As New OleDb.OleDbConnection
        Try
            Me.query = "CREATE TABLE nazioni (id_nazione INTEGER PRIMARY KEY,denominazione_nazione VARCHAR(250))"
            Dim comando As OleDb.OleDbCommand
            connessione.ConnectionString = Me.stringa_di_connesione
            connessione.Open()
            comando = New OleDb.OleDbCommand(Me.query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
            risultato = True
        Catch ex As Exception
            If connessione IsNot Nothing Then
                connessione.Dispose()
            End If
            risultato = False
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Returns True only when validation passed, the INSERT ran and the transaction committed.
    ''' Callers can tell success from failure only by this result, since errors are shown to the
    ''' user instead of being thrown.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_nazioni) As Boolean
        Dim risultato As Boolean = False
        If campi_obbligatori(obj) = True Then
            risultato = False
            Return risultato
        End If
        ' -1 is the value contatore_record returns when it fails, so an id taken from a failed
        ' counter call is stopped here before it reaches the database.
        If obj.id_nazione = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            risultato = False
            Return risultato
        End If
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione As New OleDb.OleDbConnection
        Try
            connessione.ConnectionString = Me.stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As New OleDb.OleDbCommand
            comando.Connection = connessione
            Me.query = "INSERT INTO nazioni (id_nazione,denominazione_nazione) VALUES (@id_nazione,@denominazione_nazione)"
            ' The parameters are added in the same order as the placeholders in the INSERT, since
            ' OleDb matches parameters by position rather than by name.
            aggiungi_parametro(comando, "@id_nazione", OleDb.OleDbType.Integer, CStr(obj.id_nazione))
            ' Appending "" turns a Nothing name into an empty string before it is passed on.
            aggiungi_parametro(comando, "@denominazione_nazione", OleDb.OleDbType.VarChar, obj.denominazione & "")
            comando.CommandText = Me.query
            ' The command must be enlisted in the transaction, because OleDb refuses to run a
            ' command on a connection with a pending transaction unless its Transaction is set.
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
            risultato = True
            conferma_inserimento()
        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            If connessione IsNot Nothing Then
                connessione.Dispose()
            End If
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Changes only the name of the row whose id matches obj.id_nazione; the id itself cannot be
    ''' changed this way. True means the statement ran, not that a row matched, since the
    ''' affected-row count is not checked.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_nazioni) As Boolean
        Dim risultato As Boolean = False
        If campi_obbligatori(obj) = True Then
            risultato = False
            Return risultato
        End If
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione As New OleDb.OleDbConnection
        Try
            connessione.ConnectionString = Me.stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As New OleDb.OleDbCommand
            comando.Connection = connessione
            Me.query = "UPDATE nazioni SET denominazione_nazione=@denominazione_nazione WHERE id_nazione=@id_nazione"
            ' Name comes first and id second to follow the placeholder order of the UPDATE, which
            ' is how OleDb binds them; swapping these two calls would send the values to the wrong
            ' columns.
            aggiungi_parametro(comando, "@denominazione_nazione", OleDb.OleDbType.VarChar, obj.denominazione & "")
            aggiungi_parametro(comando, "@id_nazione", OleDb.OleDbType.Integer, CStr(obj.id_nazione))
            comando.CommandText = Me.query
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
            risultato = True
            conferma_aggiornamento()
        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            If connessione IsNot Nothing Then
                connessione.Dispose()
            End If
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Asks the user to confirm before deleting, and only the id of obj is used. With a Yes/No box,
    ''' any answer other than No goes on to the delete. As with update, True does not prove that a
    ''' row existed.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_nazioni) As Boolean
        Dim risultato As Boolean = False
        If MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria) = MsgBoxResult.No Then
            risultato = False
            Return risultato
        End If
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione As New OleDb.OleDbConnection
        Try
            connessione.ConnectionString = Me.stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando As New OleDb.OleDbCommand
            comando.Connection = connessione
            Me.query = "DELETE FROM nazioni  WHERE id_nazione=@id_nazione"
            aggiungi_parametro(comando, "@id_nazione", OleDb.OleDbType.Integer, CStr(obj.id_nazione))
            comando.CommandText = Me.query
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
            risultato = True
        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            If connessione IsNot Nothing Then
                connessione.Dispose()
            End If
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Returns every row as a new list. The list exists only when the query returned at least one
    ''' row, so an empty table and an error both give Nothing, and callers must check for that
    ''' before iterating.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_nazioni)
        Dim risultato As List(Of tabella_nazioni) = Nothing
        Dim connessione As New OleDb.OleDbConnection
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
            Me.query = "SELECT id_nazione,denominazione_nazione FROM nazioni "
            connessione.ConnectionString = Me.stringa_di_connesione
            connessione.Open()
            Dim comando As New OleDb.OleDbCommand
            comando.Connection = connessione
            comando.CommandText = Me.query
            reader = comando.ExecuteReader
            If reader.HasRows() Then
                Dim lista As New List(Of tabella_nazioni)
                While reader.Read
                    Dim obj As New tabella_nazioni
                    With obj
                        ' CInt on the raw column value throws if id_nazione is NULL; that falls
                        ' into the Catch block, and the whole call then returns Nothing.
                        .id_nazione = CInt(reader.Item("id_nazione"))
                        .denominazione = reader.Item("denominazione_nazione").ToString
                    End With
                    lista.Add(obj)
                    obj = Nothing
                End While
                risultato = lista
            End If
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If reader IsNot Nothing Then
                reader.Close()
            End If
            If connessione IsNot Nothing Then
                connessione.Dispose()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
            risultato = Nothing
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Uses only obj.id_nazione as the key and returns a new object filled from the first matching
    ''' row, or Nothing when no row matches or an error occurs.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_nazioni) As tabella_nazioni
        Dim risultato As tabella_nazioni = Nothing
        Dim connessione As New OleDb.OleDbConnection
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
            Me.query = "SELECT id_nazione,denominazione_nazione FROM nazioni  WHERE id_nazione=@id_nazione"
            connessione.ConnectionString = Me.stringa_di_connesione
            connessione.Open()
            Dim comando As New OleDb.OleDbCommand
            aggiungi_parametro(comando, "@id_nazione", OleDb.OleDbType.Integer, CStr(obj.id_nazione))
            comando.Connection = connessione
            comando.CommandText = Me.query
            reader = comando.ExecuteReader
            If reader.HasRows() Then
                reader.Read()
                Dim obj1 As New tabella_nazioni
                With obj1
                    .id_nazione = CInt(reader.Item("id_nazione"))
                    .denominazione = reader.Item("denominazione_nazione").ToString
                End With
                risultato = obj1
                obj1 = Nothing
            End If
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If reader IsNot Nothing Then
                reader.Close()
            End If
            If connessione IsNot Nothing Then
                connessione.Dispose()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
            risultato = Nothing
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Issues the next id by reading numeroindice from the indici row with idindice 31, adding one,
    ''' writing it back and returning it. For example, a stored 41 becomes 42 in the table and 42 is
    ''' returned. The read and the write share one transaction, so a failure between them leaves the
    ''' stored value unchanged.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione As New OleDb.OleDbConnection
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
            Dim risultato As Integer = -1
            connessione.ConnectionString = Me.stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando, comando1 As OleDb.OleDbCommand
            comando = New OleDb.OleDbCommand
            Me.query = "SELECT * FROM indici WHERE idindice=31"
            comando.Connection = connessione
            comando.CommandText = Me.query
            comando.Transaction = transazione
            reader = comando.ExecuteReader
            Dim contatore As Integer = 0
            ' The result of Read is not checked. If the row is missing, reading the column throws,
            ' the transaction is rolled back and -1 is returned.
            reader.Read()
            contatore = CInt(reader.Item("numeroindice"))
            contatore = contatore + 1
            ' The reader is closed before the UPDATE because the connection is still busy with an
            ' open reader and cannot run a second command on it.
            reader.Close()
            reader = Nothing
            comando1 = New OleDb.OleDbCommand
            ' The new value is joined into the SQL text as a string rather than passed as a
            ' parameter. Because it comes from CInt and an addition, it is always a plain integer.
            Me.query = "UPDATE indici SET numeroindice=" & CStr(contatore) & " WHERE idindice=31"
            comando1.Connection = connessione
            comando1.CommandText = Me.query
            comando1.Transaction = transazione
            comando1.ExecuteNonQuery()
            comando.Dispose()
            comando = Nothing
            comando1.Dispose()
            comando1 = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            risultato = contatore
            Return risultato
        Catch ex As Exception
            If reader IsNot Nothing Then
                reader.Close()
            End If
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            transazione = Nothing
            If connessione IsNot Nothing Then
                connessione.Dispose()
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
            ' -1 is the failure signal that inserimento_record checks for, so it must stay
            ' distinct from any real counter value.
            Return -1
        End Try
    End Function
End Class
''' <summary>
''' Plain data holder for one row of nazioni: id_nazione maps to the id_nazione column and
''' denominazione to denominazione_nazione. The manager reads and writes only these two properties.
''' </summary>
Public Class tabella_nazioni
    Private pid As Integer
    Private pden As String
    Public Property denominazione() As String
        Get
            Return Me.pden
        End Get
        Set(ByVal value As String)
            Me.pden = value
        End Set
    End Property

    Public Property id_nazione() As Integer
        Get
            Return Me.pid
        End Get
        Set(ByVal value As Integer)
            Me.pid = value
        End Set
    End Property
End Class
