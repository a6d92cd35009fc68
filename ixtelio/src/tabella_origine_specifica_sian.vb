' Stores and reads rows of the origine_specifica_sian table through OLE DB, with
' tabella_origine_specifica_sian as the in-memory form of one row. The manager keeps only the
' connection string and a scratch query field, and each public method opens, uses and releases its
' own connection, so calls need no set order once the table exists. Insert and update check
' required fields with campi_obbligatori and write in a transaction that is rolled back on error.
' contatore_record hands out the next id from the indici table. Failures are shown in a message
' box and returned as False, Nothing or -1, while Finally blocks release resources left open.
Imports System.Data.OleDb
Public Class manager_tabella_origine_specifica_sian
    Private query As String
    Private stringa_di_connesione As String
    Public Sub New(connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Creates origine_specifica_sian with three columns matching the properties of
    ''' tabella_origine_specifica_sian. Any failure, such as the table already existing, only yields
    ''' False, with no message to the user.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        crea_tabella = False
        Dim conn As New OleDbConnection
        Try

            query = "CREATE TABLE origine_specifica_sian (id INTEGER PRIMARY KEY,descrizione VARCHAR(250),idsian INTEGER)"
            Dim cmd As OleDbCommand
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            cmd = New OleDbCommand(query, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            ' After a successful close conn is set to Nothing, which leaves the Finally block
            ' nothing to dispose. On failure conn is still set, so Finally releases it.
            conn = Nothing
            crea_tabella = True

        Catch ex As Exception
            crea_tabella = False
        Finally
            If conn IsNot Nothing Then conn.Dispose()
        End Try
        Return crea_tabella
    End Function

#Region "FUNZIONI PRIVATE"


    ''' <summary>
    ''' Returns True when a required field is missing, after showing which one, so True means "do
    ''' not write". An id of 0 counts as missing because comparing an Integer with Nothing compares
    ''' it with 0. A Nothing description also fails, because it equals "" in VB comparison.
    ''' </summary>
    Private Function campi_obbligatori(obj As tabella_origine_specifica_sian) As Boolean
        campi_obbligatori = False

        'Verifica che l'id sia diverso da 0
        If obj.id_origine_specifica = Nothing Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If

        If obj.descrizione_origine_specifica = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            campi_obbligatori = True
            Exit Function
        End If

    End Function
#End Region

    ''' <summary>
    ''' Inserts obj with the id it already carries, so id_origine_specifica must be set beforehand,
    ''' for instance from contatore_record. Returns True only after the commit. It returns False
    ''' after a failed check, a duplicate id or any database error, which is rolled back and shown
    ''' to the user.
    ''' </summary>
    Public Function inserimento_record(obj As tabella_origine_specifica_sian) As Boolean

        inserimento_record = False

        'Esegue i controlli 
        If campi_obbligatori(obj) = True Then
            inserimento_record = False
            Exit Function
        End If


        Dim trans As OleDbTransaction = Nothing
        Dim command As OleDbCommand = Nothing
        Dim conn As New OleDbConnection()
        Try

            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            trans = conn.BeginTransaction()
            command = New OleDbCommand
            command.Connection = conn
            '------------------------------------------------------------------------------------------------------------
            'Sviluppa la query
            query = "INSERT INTO origine_specifica_sian (id,descrizione,idsian) VALUES (@id,@descrizione,@idsian)"

            ' The parameters follow the order of the placeholders, because OLE DB binds them by
            ' position. The @ names are not used for matching.
            aggiungi_parametro(command, "@id", OleDbType.Integer, CStr(obj.id_origine_specifica))
            aggiungi_parametro(command, "@descrizione", OleDbType.VarChar, obj.descrizione_origine_specifica & "")
            aggiungi_parametro(command, "@idsian", OleDbType.Integer, CStr(obj.id_sian))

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
            inserimento_record = True
            conferma_inserimento()
        Catch ex As Exception
            ' trans is Nothing if the failure came before BeginTransaction or after the
            ' transaction had been released, so Rollback is called only on a pending transaction.
            If trans IsNot Nothing Then trans.Rollback()
            inserimento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        Finally
            ' After a success, command and conn were already set to Nothing, so these lines act
            ' only on the failure path, whichever step threw.
            If command IsNot Nothing Then command.Dispose()
            If conn IsNot Nothing Then conn.Dispose()
        End Try
        Return inserimento_record
    End Function


    ''' <summary>
    ''' Rewrites descrizione and idsian of the row whose id equals obj.id_origine_specifica, so the
    ''' id serves only as the key. When no row matches, nothing is reported and the result is still
    ''' True.
    ''' </summary>
    Public Function aggiornamento_record(obj As tabella_origine_specifica_sian) As Boolean

        aggiornamento_record = False

        'Esegue i controlli 
        If campi_obbligatori(obj) = True Then
            aggiornamento_record = False
            Exit Function
        End If

        Dim trans As OleDbTransaction = Nothing
        Dim command As OleDbCommand = Nothing
        Dim conn As New OleDbConnection()
        Try

            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            trans = conn.BeginTransaction()
            command = New OleDbCommand
            command.Connection = conn
            '------------------------------------------------------------------------------------------------------------
            'Sviluppa la query
            query = "UPDATE origine_specifica_sian SET descrizione=@descrizione,idsian=@idsian WHERE id=@id"

            aggiungi_parametro(command, "@descrizione", OleDbType.VarChar, obj.descrizione_origine_specifica & "")
            aggiungi_parametro(command, "@idsian", OleDbType.Integer, CStr(obj.id_sian))
            ' The id goes last to match the WHERE placeholder, which comes after the SET values.
            aggiungi_parametro(command, "@id", OleDbType.Integer, CStr(obj.id_origine_specifica))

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
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        Finally
            If command IsNot Nothing Then command.Dispose()
            If conn IsNot Nothing Then conn.Dispose()
        End Try

        Return aggiornamento_record
    End Function

    ''' <summary>
    ''' Asks for confirmation, then deletes using obj.id_origine_specifica alone. No required-field
    ''' check is made, and True is still returned when no row had that id.
    ''' </summary>
    Public Function elimina_record(obj As tabella_origine_specifica_sian) As Boolean
        elimina_record = False
        Dim risp As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' Only No stops the delete; with a YesNo box, every other answer is Yes.
        If risp = MsgBoxResult.No Then
            elimina_record = False
            Exit Function
        End If

        Dim trans As OleDbTransaction = Nothing
        Dim command As OleDbCommand = Nothing
        Dim conn As New OleDbConnection()
        Try
            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            trans = conn.BeginTransaction()
            command = New OleDbCommand
            command.Connection = conn
            '_________________________________________________________________________________________________

            query = "DELETE FROM origine_specifica_sian  WHERE id=@id"

            aggiungi_parametro(command, "@id", OleDbType.Integer, CStr(obj.id_origine_specifica))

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
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")

        Finally
            If command IsNot Nothing Then command.Dispose()
            If conn IsNot Nothing Then conn.Dispose()
        End Try
        Return elimina_record
    End Function

    ''' <summary>
    ''' Returns all rows as objects, in no particular order. The result is Nothing, never an empty
    ''' list, when the table is empty or when anything fails.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_origine_specifica_sian)

        elenco_record = Nothing
        Dim cmd As OleDbCommand = Nothing
        Dim dr As OleDbDataReader = Nothing
        Dim conn As New OleDbConnection()
        Try

            query = "SELECT id,descrizione,idsian FROM origine_specifica_sian "
            query = "SELECT *  FROM origine_specifica_sian "

            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            cmd = New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            dr = cmd.ExecuteReader()

            If dr.HasRows Then
                Dim lista As New List(Of tabella_origine_specifica_sian)
                Dim obj As tabella_origine_specifica_sian
                While dr.Read
                    obj = New tabella_origine_specifica_sian
                    With obj
                        .id_origine_specifica = CInt(dr("id"))
                        .descrizione_origine_specifica = dr("descrizione").ToString
                        ' idsian can hold NULL in this table, and IsNumeric returns False for a
                        ' NULL value, so such rows get id_sian 0 instead of failing the whole
                        ' read. A numeric value is converted implicitly to Integer when it is
                        ' assigned.
                        If IsNumeric(dr("idsian")) Then
                            .id_sian = dr("idsian")
                        Else
                            .id_sian = 0
                        End If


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
            ' This message box is the only report of the error; callers simply get Nothing, the
            ' same as for an empty table.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco_record = Nothing
        Finally
            ' On success these are already Nothing; on failure they release whatever was opened
            ' before the error.
            If dr IsNot Nothing Then dr.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
            If conn IsNot Nothing Then conn.Dispose()
        End Try

        Return elenco_record
    End Function

    ''' <summary>
    ''' Restituisce l'oggetto con id specificato nella classe tabella_origine_specifica_sian
    ''' </summary>
    ''' <param name="obj">Oggetto di tipo tabella_origine_specifica_sian con id dell'origine specifica da cercare</param>
    ''' <returns>Oggetto di tipo tabella_origine_specifica_sian</returns>
    Public Function dettagli_record(obj As tabella_origine_specifica_sian) As tabella_origine_specifica_sian
        ' Looks up the row whose id equals obj.id_origine_specifica and returns a new object built
        ' from it, or Nothing if no row matches or the read fails. obj itself is not changed.
        dettagli_record = Nothing
        Dim cmd As OleDbCommand = Nothing
        Dim dr As OleDbDataReader = Nothing
        Dim conn As New OleDbConnection()
        Try

            query = "SELECT id,descrizione,idsian FROM origine_specifica_sian  WHERE id=@id"


            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            cmd = New OleDbCommand
            aggiungi_parametro(cmd, "@id", OleDbType.Integer, CStr(obj.id_origine_specifica))
            cmd.Connection = conn
            cmd.CommandText = query
            dr = cmd.ExecuteReader()

            If dr.HasRows Then
                ' id is the primary key, so one Read gets the only possible match.
                dr.Read()
                Dim origine_specifica As New tabella_origine_specifica_sian
                With origine_specifica
                    .id_origine_specifica = CInt(dr("id"))
                    .descrizione_origine_specifica = dr("descrizione").ToString


                    If IsNumeric(dr("idsian")) Then
                        .id_sian = dr("idsian")
                    Else
                        .id_sian = 0
                    End If


                End With
                dettagli_record = origine_specifica
                origine_specifica = Nothing
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_record = Nothing
        Finally
            If dr IsNot Nothing Then dr.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
            If conn IsNot Nothing Then conn.Dispose()
        End Try

        Return dettagli_record
    End Function


    ''' <summary>
    ''' Incrementa e restituisce il contatore della tabella nella tabella indici
    ''' </summary>
    ''' <returns>Nuovo valore del contatore, -1 in caso di errore</returns>
    Public Function contatore_record() As Integer
        ' Uses the same counter scheme as the origine_sian manager, but on the indici row with
        ' idindice 34: it reads numeroindice, adds 1 and writes the sum back, committing both
        ' steps together. With 7 stored, 8 is saved and returned. If the row does not exist or any
        ' step fails, the work is rolled back and -1 is returned.
        Dim trans As OleDbTransaction = Nothing
        Dim dr As OleDbDataReader = Nothing
        Dim conn As New OleDbConnection()
        Try
            contatore_record = -1

            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            trans = conn.BeginTransaction()
            Dim cmd As New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=34"
            cmd.Connection = conn
            cmd.CommandText = query
            cmd.Transaction = trans

            dr = cmd.ExecuteReader()
            Dim contatore As Integer = 0
            dr.Read()
            contatore = CInt(dr("numeroindice"))
            contatore = contatore + 1
            ' The reader is closed before the UPDATE runs, because the connection cannot execute a
            ' second command while a reader is open on it.
            dr.Close()
            dr = Nothing

            Dim cmd2 As New OleDbCommand
            query = "UPDATE indici SET numeroindice=" & contatore & " WHERE idindice=34"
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
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")

            contatore_record = -1
        Finally
            ' conn is Nothing after a successful run, so this line disposes only a connection left
            ' open by an error.
            If conn IsNot Nothing Then conn.Dispose()
        End Try
        Return contatore_record
    End Function
End Class

''' <summary>
''' In-memory form of one origine_specifica_sian row: id_origine_specifica maps to column id,
''' descrizione_origine_specifica to descrizione, and id_sian to idsian. It holds values only and
''' leaves validation to the manager.
''' </summary>
Public Class tabella_origine_specifica_sian
    Private pid As Integer
    Private pdesc As String
    Private pids As Integer

    Public Property id_sian As Integer
        Get
            Return pids
        End Get
        Set(ByVal value As Integer)
            pids = value
        End Set
    End Property

    Public Property descrizione_origine_specifica As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property

    Public Property id_origine_specifica As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property


End Class
