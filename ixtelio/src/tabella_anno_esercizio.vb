' Manages the anno_esercizio table through OLE DB. manager_tabella_anno_esercizio creates the
' table, inserts, updates and deletes rows, and reads them back as tabella_anno_esercizio objects.
' It also hands out new ids from a counter row in the indici table. On its normal path each method
' opens its own connection from the string given to the constructor and closes it before
' returning, so an instance keeps no open connection between calls; the only shared state is the
' query field, which every call overwrites. Writes run inside a one-statement transaction that is
' rolled back on error, and failures are shown in a message box and reported through a False,
' Nothing or -1 return, except crea_tabella, which fails silently.
Imports System.Data.OleDb
Public Class manager_tabella_anno_esercizio
    ''' <summary>
    ''' Holds the SQL of the most recent call only; each method assigns it before use, so its value
    ''' means nothing across calls.
    ''' </summary>
    Private query As String
    Private stringa_di_connesione As String

    ''' <summary>
    ''' Only stores the connection string; nothing is opened here, since every method builds a fresh
    ''' connection from it.
    ''' </summary>
    Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Returns True only when the CREATE TABLE runs. Any failure, such as the table already
    ''' existing, gives False with no message, so the cause cannot be told from the result.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        crea_tabella = False
        Dim conn As New OleDbConnection
        Try
            'Definizione della query per creazione della tabella anno_esercizio
            query = "CREATE TABLE anno_esercizio (id_anno INTEGER PRIMARY KEY," &
            "anno INTEGER, predanno BIT)"

            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            ' The table creation runs without a transaction, unlike the row writes below.
            Dim cmd As New OleDbCommand(query, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing
            crea_tabella = True
        Catch ex As Exception
            crea_tabella = False
            If conn IsNot Nothing Then conn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Inserts obj as a new row in one transaction and returns True after the commit. The id is
    ''' taken from obj as given and is the primary key, so a duplicate makes ExecuteNonQuery throw;
    ''' the transaction is then rolled back, the message shown and False returned.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_anno_esercizio) As Boolean
        inserimento_record = False
        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = New OleDbConnection
        Try
            Dim comm As OleDbCommand
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction()
            comm = New OleDbCommand
            comm.Connection = conn
            query = "INSERT INTO anno_esercizio (id_anno,anno,predanno) VALUES (@id_anno,@anno,@predanno)"
            ' Values are passed as strings tagged with their OleDbType (CStr of the Boolean gives
            ' "True" or "False"); the calls follow the placeholder order in the INSERT because OLE
            ' DB text commands bind parameters by position.
            aggiungi_parametro(comm, "@id_anno", OleDbType.Integer, CStr(obj.id_anno))
            aggiungi_parametro(comm, "@anno", OleDbType.Integer, CStr(obj.anno_esercizio))
            aggiungi_parametro(comm, "@predanno", OleDbType.Boolean, CStr(obj.predefinisci_anno))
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
            inserimento_record = True
        Catch ex As Exception
            ' trans is still Nothing if Open or BeginTransaction failed, so the check skips the
            ' rollback of a transaction that never started.
            If trans IsNot Nothing Then trans.Rollback()
            If conn IsNot Nothing Then conn.Dispose()
            inserimento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function

    ''' <summary>
    ''' Rewrites anno and predanno for the row whose id_anno matches obj. If no row matches, the
    ''' UPDATE affects zero rows and the method still returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_anno_esercizio) As Boolean
        aggiornamento_record = False
        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = New OleDbConnection
        Try
            Dim comm As OleDbCommand
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction()
            comm = New OleDbCommand
            comm.Connection = conn
            query = "UPDATE anno_esercizio SET anno=@anno,predanno=@predanno WHERE id_anno=@id_anno"
            ' The order anno, predanno, id_anno matches the SET then WHERE placeholders; moving
            ' @id_anno first would bind the id into anno under positional binding.
            aggiungi_parametro(comm, "@anno", OleDbType.Integer, CStr(obj.anno_esercizio))
            aggiungi_parametro(comm, "@predanno", OleDbType.Boolean, CStr(obj.predefinisci_anno))
            aggiungi_parametro(comm, "@id_anno", OleDbType.Integer, CStr(obj.id_anno))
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
            aggiornamento_record = True
        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            If conn IsNot Nothing Then conn.Dispose()
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function

    ''' <summary>
    ''' Removes the row with obj's id_anno, the only property read. A missing id deletes nothing and
    ''' still returns True.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_anno_esercizio) As Boolean
        elimina_record = False
        Dim trans As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = New OleDbConnection
        Try
            Dim comm As OleDbCommand
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            trans = conn.BeginTransaction()
            comm = New OleDbCommand
            comm.Connection = conn
            query = "DELETE FROM anno_esercizio WHERE id_anno=@id_anno "
            aggiungi_parametro(comm, "@id_anno", OleDbType.Integer, CStr(obj.id_anno))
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
            elimina_record = True

        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            If conn IsNot Nothing Then conn.Dispose()
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function

    ''' <summary>
    ''' Reads every row into a new list in reader order. An empty table returns Nothing rather than
    ''' an empty list, as does any error, so callers must test for Nothing before iterating.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_anno_esercizio)
        elenco_record = Nothing
        Dim conn As New OleDbConnection
        Dim dr As OleDbDataReader = Nothing
        Try

            query = "SELECT id_anno,anno,predanno FROM anno_esercizio "
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            dr = cmd.ExecuteReader

            If dr.HasRows Then
                Dim obj As tabella_anno_esercizio
                Dim elenco_obj As New List(Of tabella_anno_esercizio)
                Do While dr.Read
                    obj = New tabella_anno_esercizio
                    With obj
                        ' The columns are converted late-bound, so a NULL in any of them throws,
                        ' sends control to the Catch and makes the whole call return Nothing.
                        .id_anno = dr.Item("id_anno")
                        .anno_esercizio = dr.Item("anno")
                        .predefinisci_anno = dr.Item("predanno")
                    End With
                    elenco_obj.Add(obj)
                    obj = Nothing
                Loop
                ' The list is assigned only after the loop, so an error mid-read yields Nothing
                ' instead of a partial list.
                elenco_record = elenco_obj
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
            If conn IsNot Nothing Then conn.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_record = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Looks up the row whose id_anno equals obj.id_anno and returns a new object filled from it;
    ''' obj itself is not changed, and no match returns Nothing.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_anno_esercizio) As tabella_anno_esercizio
        dettagli_record = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()

        Try
            query = "SELECT id_anno,anno,predanno FROM anno_esercizio  WHERE id_anno=@id_anno"

            Dim cmd As New OleDbCommand

            aggiungi_parametro(cmd, "@id_anno", OleDbType.Integer, CStr(obj.id_anno))
            cmd.Connection = conn
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader
            If dr.HasRows Then

                ' id_anno is the primary key, so at most one row can come back and a single Read
                ' is enough.
                dr.Read()
                Dim obj_a As New tabella_anno_esercizio
                With obj_a
                    .id_anno = dr.Item("id_anno")
                    .anno_esercizio = dr.Item("anno")
                    .predefinisci_anno = dr.Item("predanno")
                End With
                dettagli_record = obj_a
                obj_a = Nothing
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            dettagli_record = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns the row whose predanno is true, or Nothing if none is flagged. If several rows carry
    ''' the flag, only the first one the reader yields is returned, and with no ORDER BY which one
    ''' that is depends on the database.
    ''' </summary>
    Public Function record_predefinito() As tabella_anno_esercizio
        record_predefinito = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()

        Try
            query = "SELECT id_anno,anno,predanno FROM anno_esercizio  WHERE predanno=@predanno"

            Dim cmd As New OleDbCommand

            ' CStr(True) sends "True" as a Boolean parameter, so the WHERE matches only flagged
            ' rows.
            aggiungi_parametro(cmd, "@predanno", OleDbType.Boolean, CStr(True))
            cmd.Connection = conn
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader
            If dr.HasRows Then

                dr.Read()
                Dim obj_a As New tabella_anno_esercizio
                With obj_a
                    .id_anno = dr.Item("id_anno")
                    .anno_esercizio = dr.Item("anno")
                    .predefinisci_anno = dr.Item("predanno")
                End With
                record_predefinito = obj_a
                obj_a = Nothing
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            record_predefinito = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Issues the next id from counter row idindice=5 of indici: it reads numeroindice, adds one,
    ''' writes it back and returns the new value, so a stored 41 becomes 42 in the table and 42 is
    ''' returned. Read and update share one transaction so the increment is committed or dropped as
    ''' a unit; -1 means failure.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim trans As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            ' Set before any work so that an exception anywhere in the Try still reports -1.
            contatore_record = -1
            trans = conn.BeginTransaction()

            Dim cmd_indice As New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=5"
            cmd_indice.Connection = conn
            cmd_indice.CommandText = query
            cmd_indice.Transaction = trans
            Dim dr_indice As OleDbDataReader
            dr_indice = cmd_indice.ExecuteReader()
            Dim numero_contatore As Integer
            numero_contatore = 0
            ' The counter row must exist: if Read finds nothing, reading numeroindice throws and
            ' the call returns -1.
            dr_indice.Read()
            numero_contatore = dr_indice.Item("numeroindice")
            numero_contatore += 1
            ' The reader is closed before the UPDATE because an OLE DB connection cannot run
            ' another command while a reader on it is open.
            dr_indice.Close()
            dr_indice = Nothing
            Dim cmd_aggiorna_indice As New OleDbCommand
            query = "UPDATE indici SET numeroindice=@numeroindice WHERE idindice=5"
            aggiungi_parametro(cmd_aggiorna_indice, "@numeroindice", OleDbType.Integer, CStr(numero_contatore))
            cmd_aggiorna_indice.Connection = conn
            cmd_aggiorna_indice.CommandText = query
            cmd_aggiorna_indice.Transaction = trans
            cmd_aggiorna_indice.ExecuteNonQuery()
            cmd_indice.Dispose()
            cmd_indice = Nothing
            cmd_aggiorna_indice.Dispose()
            cmd_aggiorna_indice = Nothing
            ' Committing after the UPDATE makes the new value stick, so the next call starts from
            ' it instead of issuing the same id again.
            trans.Commit()
            trans.Dispose()
            trans = Nothing
            conn.Dispose()
            conn.Close()
            conn = Nothing
            contatore_record = numero_contatore

        Catch ex As Exception
            trans.Rollback()
            trans.Dispose()
            trans = Nothing
            conn.Dispose()
            conn.Close()
            conn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            contatore_record = -1
        End Try
    End Function

End Class
''' <summary>
''' Plain holder for one anno_esercizio row; a new instance has id 0, year 0 and flag False until
''' set.
''' </summary>
Public Class tabella_anno_esercizio

    Private pid As Integer
    Private pann As Integer
    Private ppredanno As Boolean

    ''' <summary>
    ''' Maps to the predanno column, which record_predefinito filters on.
    ''' </summary>
    Public Property predefinisci_anno() As Boolean
        Get
            Return ppredanno
        End Get
        Set(ByVal value As Boolean)
            ppredanno = value
        End Set
    End Property
    ''' <summary>
    ''' Maps to id_anno, the primary key that update, delete and lookup match on.
    ''' </summary>
    Public Property id_anno() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

    ''' <summary>
    ''' Maps to the anno column, though the property name differs from the column name.
    ''' </summary>
    Public Property anno_esercizio() As Integer
        Get
            Return pann
        End Get
        Set(ByVal value As Integer)
            pann = value
        End Set
    End Property

End Class
