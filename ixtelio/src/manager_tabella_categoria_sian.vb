' Manages the categorie_sian table through OleDb: it creates the table, validates, inserts,
' updates and deletes single rows, reads them back and hands out sequential numbers from a counter
' row in the indici table. Every database call builds a fresh connection from the string given to
' the constructor, so calls share no open connection and can run in any order once the table
' exists. Writes run inside a transaction that is rolled back when an exception is caught.
' Failures come back as False from the writes, Nothing from the reads and -1 from the counter, and
' all but crea_tabella also show the error in a message box.
Imports System.Data.OleDb
Public Class manager_tabella_categoria_sian

    ''' <summary>
    ''' Holds the SQL text of whichever method ran last. Every method assigns it before use, so no
    ''' method depends on a value left here by another.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor. Each method opens its own new connection from it rather than
    ''' keeping one open.
    ''' </summary>
    Private stringa_di_connesione As String

    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Issues CREATE TABLE with id as primary key and returns True on success. Any exception,
    ''' including the table already existing, is swallowed without a message and gives False.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim restituzione As Boolean = False
        Dim conn As OleDbConnection = Nothing

        Try
            query = "CREATE TABLE categorie_sian (" & _
                    "id INTEGER PRIMARY KEY," & _
                    "descrizione VARCHAR(250)," & _
                    "idsian INTEGER)"

            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()

            Dim cmd As OleDbCommand = New OleDbCommand(query, conn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            conn.Close()
            conn = Nothing

            restituzione = True

        Catch ex As Exception
            If conn IsNot Nothing Then conn.Dispose()
            restituzione = False
        End Try

        Return restituzione
    End Function

    ''' <summary>
    ''' Returns True when validation fails, which is the reverse of an "is valid" flag, and warns
    ''' about only the first missing field. An id of 0 counts as missing, and a Nothing description
    ''' also fails because VB compares Nothing equal to "". idsian is not checked, so 0 passes.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_categorie_sian) As Boolean

        Dim restituzione As Boolean = False

        If obj.id_categoria = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            restituzione = True
            Return restituzione
        End If

        If obj.descrizione_categoria = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            restituzione = True
            Return restituzione
        End If

        Return restituzione

    End Function

    ''' <summary>
    ''' Validates before anything is opened, then inserts inside a transaction, commits and only
    ''' then calls conferma_inserimento. A duplicate id breaks the primary key, lands in the catch,
    ''' is rolled back and returns False with the provider's message.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_categorie_sian) As Boolean

        Dim restituzione As Boolean = False
        Dim conn As OleDbConnection = Nothing

        'Controllo campi obbligatori
        If campi_obbligatori(obj) = True Then
            Return False
        End If

        Dim transizione As OleDbTransaction = Nothing

        Try

            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            transizione = conn.BeginTransaction

            Dim cmd As New OleDbCommand
            cmd.Connection = conn

            ' OleDb binds parameters by position rather than by name, so the aggiungi_parametro
            ' calls below follow the placeholder order id, descrizione, idsian.
            query = "INSERT INTO categorie_sian (" & _
                    "id,descrizione,idsian) VALUES (@id,@descrizione,@idsian)"
            aggiungi_parametro(cmd, "@id", OleDbType.Integer, obj.id_categoria)
            ' Concatenating "" turns a Nothing description into an empty string before it is
            ' bound.
            aggiungi_parametro(cmd, "@descrizione", OleDbType.VarChar, obj.descrizione_categoria & "")
            aggiungi_parametro(cmd, "@idsian", OleDbType.Integer, obj.id_sian)

            cmd.CommandText = query
            cmd.Transaction = transizione
            cmd.ExecuteNonQuery()

            transizione.Commit()

            cmd.Dispose()
            cmd = Nothing

            transizione.Dispose()
            transizione = Nothing

            conn.Close()
            conn.Dispose()
            conn = Nothing

            restituzione = True

            conferma_inserimento()

        Catch ex As Exception
            If transizione IsNot Nothing Then transizione.Rollback()
            If conn IsNot Nothing Then conn.Dispose()
            restituzione = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try

        Return restituzione
    End Function


    ''' <summary>
    ''' Rewrites descrizione and idsian of the row whose id matches; the id itself is never changed.
    ''' The affected row count is ignored, so an id with no matching row still commits and returns
    ''' True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_categorie_sian) As Boolean

        Dim restituzione As Boolean = False
        Dim conn As OleDbConnection = Nothing

        'Controllo campi obbligatori
        If campi_obbligatori(obj) = True Then
            Return False
        End If

        Dim transizione As OleDbTransaction = Nothing

        Try

            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            transizione = conn.BeginTransaction

            Dim cmd As New OleDbCommand
            cmd.Connection = conn

            query = "UPDATE categorie_sian SET " & _
                    "descrizione=@descrizione," & _
                    "idsian=@idsian" & _
                    " WHERE id=@id"
            ' @id is added last because it comes last in the SQL, in the WHERE clause; with
            ' positional binding, moving this call would put the wrong values into the wrong
            ' columns.
            aggiungi_parametro(cmd, "@descrizione", OleDbType.VarChar, obj.descrizione_categoria & "")
            aggiungi_parametro(cmd, "@idsian", OleDbType.Integer, obj.id_sian)
            aggiungi_parametro(cmd, "@id", OleDbType.Integer, obj.id_categoria)

            cmd.CommandText = query
            cmd.Transaction = transizione
            cmd.ExecuteNonQuery()

            transizione.Commit()

            cmd.Dispose()
            cmd = Nothing

            transizione.Dispose()
            transizione = Nothing

            conn.Close()
            conn.Dispose()
            conn = Nothing

            restituzione = True

            conferma_aggiornamento()

        Catch ex As Exception
            If transizione IsNot Nothing Then transizione.Rollback()
            If conn IsNot Nothing Then conn.Dispose()
            restituzione = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try

        Return restituzione
    End Function


    ''' <summary>
    ''' Asks for confirmation first; answering No returns False without touching the database. No
    ''' field validation runs, and an id that matches no row deletes nothing but still returns True.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_categorie_sian) As Boolean

        Dim restituzione As Boolean = False
        Dim scelta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If scelta = DialogResult.No Then
            Return False
        End If

        Dim transizione As OleDbTransaction = Nothing

        Try

            Dim conn As New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            transizione = conn.BeginTransaction

            Dim cmd As New OleDbCommand
            cmd.Connection = conn

            query = "DELETE FROM categorie_sian  WHERE id=@id"
            aggiungi_parametro(cmd, "@id", OleDbType.Integer, obj.id_categoria)

            cmd.CommandText = query
            cmd.Transaction = transizione
            cmd.ExecuteNonQuery()

            transizione.Commit()

            cmd.Dispose()
            cmd = Nothing
            transizione.Dispose()
            transizione = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

            restituzione = True

        Catch ex As Exception
            If transizione IsNot Nothing Then transizione.Rollback()
            restituzione = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try

        Return restituzione
    End Function

    ''' <summary>
    ''' Returns every row in provider order, since there is no ORDER BY. An empty table gives
    ''' Nothing rather than an empty list, and so does any error, so callers must test for Nothing
    ''' before iterating.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_categorie_sian)

        Dim restituzione As List(Of tabella_categorie_sian) = Nothing
        Dim conn As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try

            query = "SELECT id,descrizione,idsian FROM categorie_sian "
            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query

            reader = cmd.ExecuteReader()
            If reader.HasRows Then
                restituzione = New List(Of tabella_categorie_sian)
                While reader.Read()
                    Dim obj As New tabella_categorie_sian
                    With obj
                        .id_categoria = reader("id")
                        ' ToString turns a DBNull description into "". id and idsian are converted
                        ' implicitly, so a DBNull in either throws and the catch discards the
                        ' whole list.
                        .descrizione_categoria = reader("descrizione").ToString
                        .id_sian = reader("idsian")
                    End With
                    restituzione.Add(obj)
                    obj = Nothing

                End While

            End If

            reader.Close()
            reader = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If conn IsNot Nothing Then conn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            restituzione = Nothing
        End Try

        Return restituzione
    End Function


    ''' <summary>
    ''' Only obj.id_categoria is used, as the lookup key. The result is a new object, not the one
    ''' passed in, and is Nothing when no row matches or an error occurs.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_categorie_sian) As tabella_categorie_sian

        Dim restituzione As tabella_categorie_sian = Nothing
        Try

            query = "SELECT id,descrizione,idsian FROM categorie_sian " & _
                    " WHERE id=@id"
            Dim conn As New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            Dim cmd As New OleDbCommand
            aggiungi_parametro(cmd, "@id", OleDbType.Integer, obj.id_categoria)
            cmd.Connection = conn
            cmd.CommandText = query

            Dim reader As OleDbDataReader = cmd.ExecuteReader()
            If reader.HasRows Then
                ' id is the primary key, so at most one row can match and only the first is read.
                reader.Read()
                Dim obj1 As New tabella_categorie_sian
                With obj1
                    .id_categoria = reader("id")
                    .descrizione_categoria = reader("descrizione").ToString
                    .id_sian = reader("idsian")
                End With
                restituzione = obj1
                obj1 = Nothing

            End If

            reader.Close()
            reader = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            restituzione = Nothing
        End Try

        Return restituzione
    End Function


    ''' <summary>
    ''' Read-increment-write on the indici row with idindice 15, done in one transaction so the read
    ''' and the write commit or roll back together. For example, a stored numeroindice of 41 is
    ''' rewritten as 42 and 42 is returned. If that row is missing, Read returns False, reading the
    ''' column throws, the transaction rolls back and -1 is returned.
    ''' </summary>
    Public Function contatore_record() As Integer

        Dim restituzione As Integer
        Dim transazione As OleDbTransaction = Nothing
        Dim conn As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try
            restituzione = -1
            conn = New OleDbConnection()
            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            transazione = conn.BeginTransaction

            Dim cmd1 As New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=15"
            cmd1.Connection = conn
            cmd1.CommandText = query
            cmd1.Transaction = transazione

            reader = cmd1.ExecuteReader()

            Dim contatore As Integer = 0
            reader.Read()
            contatore = reader("numeroindice")

            contatore = contatore + 1
            ' The reader must be closed before cmd2 runs, because an OleDb connection stays busy
            ' while a data reader is open on it.
            reader.Close()
            reader = Nothing

            Dim cmd2 As New OleDbCommand
            query = "UPDATE indici SET numeroindice=" & contatore & " WHERE idindice=15"
            cmd2.Connection = conn
            cmd2.CommandText = query
            cmd2.Transaction = transazione
            cmd2.ExecuteNonQuery()
            cmd1.Dispose()
            cmd1 = Nothing
            cmd2.Dispose()
            cmd2 = Nothing
            ' The commit comes only after the update has run, so the value returned is the value
            ' stored.
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            conn.Dispose()
            conn.Close()
            conn = Nothing
            restituzione = contatore

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            transazione = Nothing
            If conn IsNot Nothing Then conn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            restituzione = -1
        End Try

        Return restituzione
    End Function

End Class
