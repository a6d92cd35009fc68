' Manages the aspetto table over OLE DB. It creates the table; inserts, updates and deletes rows
' keyed by id_aspetto; lists all rows; fetches one row; finds the row flagged as default; and
' hands out the next number from a row of the indici table. tabella_aspetto carries a row, and its
' predfinito property is stored in the ppred column. Insert and update first pass the row through
' campi_obbligatori and stop before any database access if a field is missing, while delete first
' asks the user to confirm. Each database call opens and closes its own connection from the
' constructor's string and shows a message box on failure, except crea_tabella, which returns
' False silently.
Imports System.Data.OleDb

#Region "Manager tabella"
Public Class manager_tabella_aspetto
    ''' <summary>
    ''' Overwritten by every method before use; it carries no state from one call to the next.
    ''' </summary>
    Dim query As String
    Private stringa_di_connesione As String

    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub


    ''' <summary>
    ''' Returns True when the row is invalid, which is the opposite of what a success flag would
    ''' mean. Checks run in order and stop at the first failure, so a row with id 0 and an empty
    ''' description shows only the id message.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_aspetto) As Boolean

        Dim err As Boolean = False
        If obj.id_aspetto = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, titolo_libreria)
            err = True
            campi_obbligatori = err
            Exit Function
        End If
        ' In Visual Basic, Nothing = "" is True, so an unset description is rejected just like an
        ' empty one.
        If obj.descrizione_aspetto = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, titolo_libreria)
            err = True
            campi_obbligatori = err
            Exit Function
        End If

        campi_obbligatori = err

    End Function
    ''' <summary>
    ''' id_aspetto is the primary key, so a later insert with an existing id fails at
    ''' ExecuteNonQuery. Any error here, such as the table already existing, gives False with no
    ''' message.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim ris As Boolean = False
        Dim OleDbConnessione As OleDbConnection = Nothing
        Try
            ' YESNO is the boolean column type that backs predfinito.
            query = "CREATE TABLE aspetto (id_aspetto INTEGER PRIMARY KEY,descrizione_aspetto VARCHAR(50),ppred YESNO)"
            OleDbConnessione = New OleDbConnection()
            OleDbConnessione.ConnectionString = stringa_di_connesione
            OleDbConnessione.Open()
            Dim command As New OleDbCommand(query, OleDbConnessione)
            command.ExecuteNonQuery()
            command = Nothing
            OleDbConnessione.Close()
            OleDbConnessione = Nothing
            ris = True
        Catch ex As Exception
            If OleDbConnessione IsNot Nothing Then OleDbConnessione.Dispose()
            ris = False
        End Try
        Return ris
    End Function
    ''' <summary>
    ''' The id must come from the caller; nothing here generates it. A zero id is stopped by
    ''' campi_obbligatori, and a duplicate id is rejected by the primary key, shown in a message box
    ''' and returned as False.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_aspetto) As Boolean
        Dim ris As Boolean = False
        If campi_obbligatori(obj) = True Then
            ris = False
            Return ris
        End If

        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing
        Try
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction()
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            query = "INSERT INTO aspetto (id_aspetto,descrizione_aspetto,ppred) VALUES (@id_aspetto,@descrizione_aspetto,@ppred)"
            ' The parameters are added in placeholder order because OLE DB binds them by position.
            ixtelio.aggiungi_parametro(comando, "@id_aspetto", OleDb.OleDbType.Integer, obj.id_aspetto)
            ixtelio.aggiungi_parametro(comando, "@descrizione_aspetto", OleDb.OleDbType.VarChar, obj.descrizione_aspetto & "")
            ixtelio.aggiungi_parametro(comando, "@ppred", OleDb.OleDbType.Boolean, obj.predfinito)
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
            ris = True
            ' Called only after the commit and the cleanup have both completed without an
            ' exception.
            conferma_inserimento()
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            ris = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Inserimento record")
        End Try

        Return ris
    End Function
    ''' <summary>
    ''' Updates the row that matches obj.id_aspetto. The affected-row count is not checked, so an id
    ''' with no row still returns True and still triggers conferma_aggiornamento.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_aspetto) As Boolean
        Dim ris As Boolean = False
        If campi_obbligatori(obj) = True Then
            ris = False
            Return ris
        End If

        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing

        Try
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction()
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            query = "UPDATE aspetto SET descrizione_aspetto=@descrizione_aspetto,ppred=@ppred WHERE id_aspetto=@id_aspetto"
            ixtelio.aggiungi_parametro(comando, "@descrizione_aspetto", OleDb.OleDbType.VarChar, obj.descrizione_aspetto & "")
            ixtelio.aggiungi_parametro(comando, "@ppred", OleDb.OleDbType.Boolean, obj.predfinito)
            ' The id parameter is added last because its placeholder comes last in the SQL, after
            ' both SET placeholders. Moving it would bind values to the wrong columns.
            ixtelio.aggiungi_parametro(comando, "@id_aspetto", OleDb.OleDbType.Integer, obj.id_aspetto)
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

            ris = True
            conferma_aggiornamento()
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()

            ris = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Aggiornamento record")
        End Try

        Return ris
    End Function
    ''' <summary>
    ''' Asks for confirmation before opening any connection; a No answer returns False with no
    ''' database access. Deleting an id that has no row still returns True.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_aspetto) As Boolean
        Dim ris As Boolean = False

        ris = False

        Dim msgConfirmDelete As Integer
        msgConfirmDelete = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)

        If msgConfirmDelete = vbNo Then
            ris = False
            Return ris
        End If

        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing

        Try
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction()
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM aspetto  WHERE id_aspetto=@id_aspetto"
            ixtelio.aggiungi_parametro(comando, "@id_aspetto", OleDb.OleDbType.Integer, obj.id_aspetto)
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
            ris = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            ris = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Elimina record")
        End Try

        Return ris
    End Function
    ''' <summary>
    ''' Reads every row with no ORDER BY, so the order is whatever the provider returns. Returns
    ''' Nothing when the table is empty or on error, never an empty list.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_aspetto)
        Dim ris As List(Of tabella_aspetto) = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim Rowreader As OleDbDataReader = Nothing
        Try
            query = "SELECT id_aspetto,descrizione_aspetto,ppred FROM aspetto "
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            Rowreader = comando.ExecuteReader()
            If Rowreader.HasRows = True Then
                ris = New List(Of tabella_aspetto)
                While Rowreader.Read()
                    Dim tb_1 As New tabella_aspetto
                    With tb_1
                        .id_aspetto = Rowreader.Item("id_aspetto")
                        .descrizione_aspetto = Rowreader.Item("descrizione_aspetto").ToString
                        ' ppred is converted implicitly to Boolean; a null there throws and the
                        ' call returns Nothing.
                        .predfinito = Rowreader.Item("ppred")

                    End With
                    ris.Add(tb_1)
                End While
            End If
            Rowreader.Close()
            Rowreader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If Rowreader IsNot Nothing Then Rowreader.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Errore elenco record")
            ris = Nothing
        End Try

        Return ris
    End Function
    ''' <summary>
    ''' Only obj.id_aspetto is read from the argument. Because the id is the primary key, a single
    ''' Read is enough; the result is Nothing when no row matches.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_aspetto) As tabella_aspetto
        Dim ris As tabella_aspetto = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try
            query = "SELECT id_aspetto,descrizione_aspetto,ppred FROM aspetto  WHERE id_aspetto=@id_aspetto"
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando As New OleDbCommand
            ' The parameter is attached before the connection is set; only its presence before
            ' ExecuteReader matters.
            aggiungi_parametro(comando, "@id_aspetto", OleDb.OleDbType.Integer, obj.id_aspetto)
            comando.Connection = connessione
            comando.CommandText = query
            reader = comando.ExecuteReader()
            If reader.HasRows = True Then
                reader.Read()
                ris = New tabella_aspetto
                With ris
                    .id_aspetto = reader.Item("id_aspetto")
                    .descrizione_aspetto = reader.Item("descrizione_aspetto").ToString
                    .predfinito = reader.Item("ppred")
                End With
            End If
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Errore dettagli record")
            ris = Nothing
            If reader IsNot Nothing Then reader.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
        End Try

        Return ris
    End Function
    ''' <summary>
    ''' Reads numeroindice from the indici row where idindice is 11, adds one, writes the new value
    ''' back and returns it, all inside one transaction so the read and the write commit together.
    ''' For example, a stored 7 becomes 8, and 8 is returned. Any failure returns -1.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim ris As Integer
        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim Rowreader As OleDbDataReader = Nothing
        Try
            ris = -1
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction()
            Dim comando1 As New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=11"
            comando1.Connection = connessione
            comando1.CommandText = query
            comando1.Transaction = transazione

            Rowreader = comando1.ExecuteReader()
            Dim contatore As Integer = 0

            ' The result of Read is not checked. If the row is missing, Item throws and the method
            ' returns -1.
            Rowreader.Read()
            contatore = Rowreader.Item("numeroindice")
            contatore = contatore + 1
            ' The reader is closed before the second command runs on the same connection and
            ' transaction.
            Rowreader.Close()
            Rowreader = Nothing

            Dim comando2 As New OleDbCommand
            ' contatore is an Integer, so the concatenated text contains only digits.
            query = "UPDATE indici SET numeroindice=" & contatore & " WHERE idindice=11"
            comando2.Connection = connessione
            comando2.CommandText = query
            comando2.Transaction = transazione
            comando2.ExecuteNonQuery()

            comando1.Dispose()
            comando1 = Nothing
            comando2.Dispose()
            comando2 = Nothing
            ' The commit comes after both commands, so the increment is stored only if the read
            ' and the update both succeeded.
            transazione.Commit()

            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing

            ris = contatore
        Catch ex As Exception
            If Rowreader IsNot Nothing Then Rowreader.Close()
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            transazione = Nothing
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Contatore record")
            ' -1 is the failure value; callers must treat it as "no number issued".
            ris = -1
        End Try

        Return ris
    End Function
    ''' <summary>
    ''' Returns the first row with ppred set to True, or Nothing if none is flagged. Neither insert
    ''' nor update keeps the flag unique, so with several flagged rows the one returned is whichever
    ''' the reader yields first.
    ''' </summary>
    Public Function record_predefinito() As tabella_aspetto
        Dim ris As tabella_aspetto = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try
            query = "SELECT id_aspetto,descrizione_aspetto,ppred FROM aspetto  WHERE ppred=@ppred"
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando As New OleDbCommand
            aggiungi_parametro(comando, "@ppred", OleDb.OleDbType.Boolean, True)
            comando.Connection = connessione
            comando.CommandText = query
            reader = comando.ExecuteReader()
            If reader.HasRows = True Then
                reader.Read()
                ris = New tabella_aspetto
                With ris
                    .id_aspetto = reader.Item("id_aspetto")
                    .descrizione_aspetto = reader.Item("descrizione_aspetto").ToString
                    .predfinito = reader.Item("ppred")
                End With
            End If
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Errore dettagli record")
            ris = Nothing
            If reader IsNot Nothing Then reader.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
        End Try

        Return ris
    End Function
End Class
#End Region
#Region "Tabella"
''' <summary>
''' Row holder whose predfinito property maps to the ppred column; id 0 and an empty description are
''' the values campi_obbligatori rejects.
''' </summary>
Public Class tabella_aspetto
    Private pid As Integer
    Private pdesc As String
    Private ppred As Boolean
    Public Property predfinito() As Boolean
        Get
            Return ppred
        End Get
        Set(ByVal value As Boolean)
            ppred = value
        End Set
    End Property
    Public Property descrizione_aspetto() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property
    Public Property id_aspetto() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

End Class
#End Region
