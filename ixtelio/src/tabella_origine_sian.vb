' Stores and reads rows of the origine_sian table through OLE DB, with tabella_origine_sian as the
' in-memory form of one row. The manager keeps only the connection string and a scratch query
' field. Each public method opens its own connection, runs its statement and closes it, so calls
' need no set order once the table exists, which crea_tabella can ensure. Insert and update first
' pass the object through campi_obbligatori and then write inside a transaction that is rolled
' back on error. contatore_record supplies the next id from the indici table, and failures surface
' as a message box plus a False, Nothing or -1 result.
Imports System.Data.OleDb
Public Class manager_tabella_origine_sian
    ''' <summary>
    ''' Scratch field that each method overwrites with the SQL it is about to run; it carries
    ''' nothing useful from one call to the next.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor and used to open a fresh connection in every method.
    ''' </summary>
    Private stringa_di_connesione As String
    Public Sub New(connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
#Region "FUNZIONI PRIVATE"


    ''' <summary>
    ''' Returns True when a required field is missing, after telling the user which one, so callers
    ''' read True as "stop" and False as "may be written". The checks stop at the first failure, so
    ''' at most one message is shown per call.
    ''' </summary>
    Private Function campi_obbligatori(obj As tabella_origine_sian) As Boolean
        campi_obbligatori = False

        'Verifica che l'id sia diverso da 0
        If obj.id_origine = Nothing Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If

        ' VB string comparison treats a Nothing string as equal to "", so both an unset
        ' description and an empty one fail here.
        If obj.descrizione_origine = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If

    End Function
#End Region

    ''' <summary>
    ''' Creates origine_sian with one column for each property of tabella_origine_sian. Any failure,
    ''' including the table already existing, is swallowed and shows only as False, with no message
    ''' to the user.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        crea_tabella = False
        Dim conn As OleDbConnection = Nothing
        Try

            ' No column except id is declared NOT NULL, which matters for the CInt and CBool
            ' conversions in the read methods below.
            query = "CREATE TABLE origine_sian (id INTEGER PRIMARY KEY,descrizione VARCHAR(250),idsian INTEGER,origine_specifica YESNO)"
            Dim cmd As OleDbCommand
            conn = New OleDbConnection
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            cmd = New OleDbCommand(query, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
            crea_tabella = True

        Catch ex As Exception
            If conn IsNot Nothing Then conn.Dispose()
            crea_tabella = False
        End Try
        Return crea_tabella
    End Function


    ''' <summary>
    ''' Validates obj, then inserts it as a new row with the id it already carries, so callers must
    ''' set id_origine first, for example from contatore_record. Returns True only after the commit.
    ''' A duplicate id or any database error is rolled back, shown to the user and returned as
    ''' False.
    ''' </summary>
    Public Function inserimento_record(obj As tabella_origine_sian) As Boolean

        inserimento_record = False

        'Esegue i controlli 
        If campi_obbligatori(obj) = True Then
            inserimento_record = False
            Exit Function
        End If


        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Try

            Dim command As OleDbCommand
            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            trans = conn.BeginTransaction()
            command = New OleDbCommand
            command.Connection = conn
            '------------------------------------------------------------------------------------------------------------
            'Sviluppa la query
            query = "INSERT INTO origine_sian (id,descrizione,idsian,origine_specifica) VALUES (@id,@descrizione,@idsian,@origine_specifica)"

            ' The parameters are added in the same order as the placeholders in the statement,
            ' because OLE DB binds parameters by position and not by their @ names. Each value is
            ' handed over as a string with CStr, together with its declared OleDbType.
            aggiungi_parametro(command, "@id", OleDbType.Integer, CStr(obj.id_origine))
            ' Appending "" turns a Nothing description into an empty string, although
            ' campi_obbligatori has already rejected both cases.
            aggiungi_parametro(command, "@descrizione", OleDbType.VarChar, obj.descrizione_origine & "")
            aggiungi_parametro(command, "@idsian", OleDbType.Integer, CStr(obj.id_sian))
            aggiungi_parametro(command, "@origine_specifica", OleDbType.Boolean, CStr(obj.carica_origine_specifica))

            command.CommandText = query
            command.Transaction = trans
            command.ExecuteNonQuery()
            ' Once the commit succeeds the row is saved, whatever happens in the cleanup steps
            ' that follow.
            trans.Commit()

            command.Dispose()
            command = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            inserimento_record = True
            conferma_inserimento()
        Catch ex As Exception
            ' trans is Nothing if the failure came before BeginTransaction, for example a bad
            ' connection string, or after the transaction was released, so Rollback runs only on a
            ' pending transaction.
            If trans IsNot Nothing Then trans.Rollback()
            If conn IsNot Nothing Then conn.Dispose()
            inserimento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
        Return inserimento_record
    End Function


    ''' <summary>
    ''' Follows the same flow as inserimento_record but rewrites descrizione, idsian and
    ''' origine_specifica of the row whose id equals obj.id_origine, so the id itself cannot be
    ''' changed this way. When no row matches, the result is still True.
    ''' </summary>
    Public Function aggiornamento_record(obj As tabella_origine_sian) As Boolean

        aggiornamento_record = False

        'Esegue i controlli 
        If campi_obbligatori(obj) = True Then
            aggiornamento_record = False
            Exit Function
        End If


        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Try

            Dim command As OleDbCommand
            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            trans = conn.BeginTransaction()
            command = New OleDbCommand
            command.Connection = conn
            '------------------------------------------------------------------------------------------------------------
            'Sviluppa la query
            query = "UPDATE origine_sian SET descrizione=@descrizione,idsian=@idsian,origine_specifica=@origine_specifica WHERE id=@id"

            aggiungi_parametro(command, "@descrizione", OleDbType.VarChar, obj.descrizione_origine & "")
            aggiungi_parametro(command, "@idsian", OleDbType.Integer, CStr(obj.id_sian))
            aggiungi_parametro(command, "@origine_specifica", OleDbType.Boolean, CStr(obj.carica_origine_specifica))

            ' @id is added last because its placeholder comes last, in the WHERE clause. Moving
            ' this call earlier would bind the id value to descrizione instead.
            aggiungi_parametro(command, "@id", OleDbType.Integer, CStr(obj.id_origine))

            command.CommandText = query
            command.Transaction = trans
            command.ExecuteNonQuery()
            trans.Commit()

            command.Dispose()
            command = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            aggiornamento_record = True
            conferma_aggiornamento()
        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            If conn IsNot Nothing Then conn.Dispose()
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try

        Return aggiornamento_record
    End Function

    ''' <summary>
    ''' Asks the user to confirm, then deletes the row whose id equals obj.id_origine. Only that
    ''' property is read, so the other fields of obj may be empty. No campi_obbligatori check is
    ''' made, and True is returned even when no row had that id.
    ''' </summary>
    Public Function elimina_record(obj As tabella_origine_sian) As Boolean
        elimina_record = False
        Dim risp As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' A YesNo box offers only Yes and No, so every answer other than No goes on to the delete.
        If risp = MsgBoxResult.No Then
            elimina_record = False
            Exit Function
        End If

        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Try
            Dim command As OleDbCommand
            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            trans = conn.BeginTransaction()
            command = New OleDbCommand
            command.Connection = conn
            '_________________________________________________________________________________________________

            query = "DELETE FROM origine_sian  WHERE id=@id"

            aggiungi_parametro(command, "@id", OleDbType.Integer, CStr(obj.id_origine))

            command.CommandText = query
            command.Transaction = trans
            command.ExecuteNonQuery()
            trans.Commit()
            command.Dispose()
            command = Nothing
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            elimina_record = True

        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            If conn IsNot Nothing Then conn.Dispose()
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")

        End Try
        Return elimina_record
    End Function

    ''' <summary>
    ''' Returns every row of origine_sian in whatever order the provider yields them, since there is
    ''' no ORDER BY. The result is Nothing, not an empty list, when the table has no rows or any
    ''' error occurs, so callers must test for Nothing before iterating.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_origine_sian)

        elenco_record = Nothing
        Dim dr As OleDbDataReader = Nothing
        Dim conn As OleDbConnection = Nothing
        Try

            query = "SELECT id,descrizione,origine_specifica,idsian FROM origine_sian "

            Dim cmd As OleDbCommand
            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            cmd = New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            dr = cmd.ExecuteReader()

            If dr.HasRows Then
                Dim lista As New List(Of tabella_origine_sian)
                Dim obj As tabella_origine_sian
                While dr.Read
                    obj = New tabella_origine_sian
                    With obj
                        ' CInt and CBool throw on a NULL column value. A single row with an empty
                        ' idsian or origine_specifica therefore sends control to the catch, and
                        ' the whole call returns Nothing.
                        .id_origine = CInt(dr("id"))
                        .descrizione_origine = dr("descrizione").ToString
                        .carica_origine_specifica = CBool(dr("origine_specifica"))
                        .id_sian = CInt(dr("idsian"))
                    End With
                    lista.Add(obj)
                    obj = Nothing
                End While
                elenco_record = lista
            End If

            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If conn IsNot Nothing Then conn.Dispose()
            ' The error is reported only through this message box, so callers get Nothing and
            ' cannot tell a failure from an empty table.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco_record = Nothing
        End Try

        Return elenco_record
    End Function

    ''' <summary>
    ''' Restituisce l'oggetto con id specificato nella classe tabella_origine_sian
    ''' </summary>
    ''' <param name="obj">Oggetto di tipo tabella_origine_sian con id dell'origine da cercare</param>
    ''' <returns>Oggetto di tipo tabella_origine_sian</returns>
    Public Function dettagli_record(obj As tabella_origine_sian) As tabella_origine_sian
        ' Only obj.id_origine is read. The result is a new object filled from the database, or
        ' Nothing when no row has that id or the read fails.
        dettagli_record = Nothing
        Dim dr As OleDbDataReader = Nothing
        Dim conn As OleDbConnection = Nothing
        Try

            query = "SELECT id,descrizione,origine_specifica,idsian FROM origine_sian  WHERE id=@id"


            Dim cmd As OleDbCommand
            conn = New OleDbConnection()

            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            cmd = New OleDbCommand
            aggiungi_parametro(cmd, "@id", OleDbType.Integer, CStr(obj.id_origine))
            cmd.Connection = conn
            cmd.CommandText = query
            dr = cmd.ExecuteReader()

            If dr.HasRows Then
                ' id is the primary key, so at most one row can match and a single Read is enough.
                dr.Read()
                Dim origine As New tabella_origine_sian
                With origine
                    .id_origine = CInt(dr("id"))
                    .descrizione_origine = dr("descrizione").ToString
                    .carica_origine_specifica = CBool(dr("origine_specifica"))
                    .id_sian = CInt(dr("idsian"))
                End With
                dettagli_record = origine
                origine = Nothing
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If conn IsNot Nothing Then conn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_record = Nothing
        End Try

        Return dettagli_record
    End Function


    ''' <summary>
    ''' Incrementa e restituisce il contatore della tabella nella tabella indici
    ''' </summary>
    ''' <returns>Nuovo valore del contatore, -1 in caso di errore</returns>
    Public Function contatore_record() As Integer
        ' Reads numeroindice from the indici row with idindice 33, adds 1 and writes the sum back
        ' inside one transaction, so the read and the update commit or roll back together. For
        ' example, a stored 41 becomes 42, which is saved and returned as the next id for
        ' inserimento_record.
        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Dim dr As OleDbDataReader = Nothing
        Try
            contatore_record = -1

            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            trans = conn.BeginTransaction()
            Dim cmd As New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=33"
            cmd.Connection = conn
            cmd.CommandText = query
            cmd.Transaction = trans

            dr = cmd.ExecuteReader()
            Dim contatore As Integer = 0
            ' If row 33 does not exist, Read returns False and reading numeroindice throws, so the
            ' catch rolls back and -1 is returned.
            dr.Read()
            contatore = CInt(dr("numeroindice"))
            contatore = contatore + 1
            ' The reader must be closed before cmd2 runs, because an OLE DB connection cannot
            ' execute another command while a reader is open on it.
            dr.Close()
            dr = Nothing

            Dim cmd2 As New OleDbCommand
            query = "UPDATE indici SET numeroindice=" & contatore & " WHERE idindice=33"
            cmd2.Connection = conn
            cmd2.CommandText = query
            cmd2.Transaction = trans
            cmd2.ExecuteNonQuery()

            cmd.Dispose()
            cmd = Nothing
            cmd2.Dispose()
            cmd2 = Nothing
            trans.Commit()
            trans.Dispose()
            trans = Nothing
            conn.Dispose()
            conn.Close()
            conn = Nothing

            contatore_record = contatore
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            If trans IsNot Nothing Then
                trans.Rollback()
                trans.Dispose()
            End If
            trans = Nothing
            If conn IsNot Nothing Then conn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")

            contatore_record = -1
        End Try
        Return contatore_record
    End Function


End Class

''' <summary>
''' In-memory form of one origine_sian row, filled by the manager's read methods and consumed by its
''' write methods. It does no checks of its own and leaves validation to campi_obbligatori.
''' </summary>
Public Class tabella_origine_sian     'Nome della tabella nel DB
    Private pid As Integer             '"id"                      [PROPRIETA' PRIVATA]
    Private pdesc As String            '"descrizione"             [PROPRIETA' PRIVATA]
    Private porsp As Boolean           '"origine_specifica"       [PROPRIETA' PRIVATA]
    Private pidsian As Integer         '"idsian"                  [PROPRIETA' PRIVATA]

    Public Property id_sian As Integer
        Get
            Return pidsian
        End Get
        Set(ByVal value As Integer)
            pidsian = value
        End Set
    End Property

    ''' <summary>
    ''' A new object starts with False here, and inserimento_record writes that value if the caller
    ''' never sets this property.
    ''' </summary>
    Public Property carica_origine_specifica As Boolean
        Get
            Return CBool(porsp)
        End Get
        Set(value As Boolean)
            porsp = value
        End Set
    End Property

    Public Property descrizione_origine As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property

    Public Property id_origine As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property


End Class
