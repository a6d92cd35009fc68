' Stores and reads scalarino rows, each an integer id and a free-text description, in an OLE DB
' database. Every public method opens its own connection from the string given to the constructor
' and closes it before returning, so no connection outlives a call. Writes run inside a
' transaction that is committed on success and rolled back on error. Failures come back as False,
' Nothing or -1, and every method except crea_tabella also shows the exception text in a message
' box. contatore_record hands out the next value of a counter row kept in the indici table.
Imports System
Imports System.Data.OleDb
Imports System.Collections.Generic


Public Class manager_tabella_scalarino
    ''' <summary>
    ''' Every method overwrites this before using it, so it only ever holds the text of the last
    ''' statement built.
    ''' </summary>
    Private query As String
    Private stringa_di_connesione As String
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Creates the table with an AUTOINCREMENT primary key and a MEMO description. Any failure,
    ''' such as the table already existing, returns False without showing a message.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim ritorno As Boolean = False
        Dim cn As OleDb.OleDbConnection = Nothing
        Try
            query = "CREATE TABLE scalarino (id AUTOINCREMENT PRIMARY KEY,descrizione MEMO)"
            Dim cmd As OleDb.OleDbCommand
            cn = New OleDb.OleDbConnection()
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            cmd = New OleDb.OleDbCommand(query, cn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            cn.Close()
            cn = Nothing
            ritorno = True
        Catch ex As Exception
            If cn IsNot Nothing Then cn.Dispose()
            ritorno = False
        End Try
        Return ritorno
    End Function


    ''' <summary>
    ''' Inserts obj as a new row in a transaction, writing obj.id into the id column itself rather
    ''' than leaving it to the AUTOINCREMENT. Returns True after the commit, or False with a message
    ''' on any error.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_scalarino) As Boolean
        Dim ritorno As Boolean = False
        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection = Nothing
        Dim tr As OleDbTransaction = Nothing
        Try
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            tr = cn.BeginTransaction()
            cmd = New OleDbCommand
            cmd.Connection = cn
            query = "INSERT INTO scalarino (id,descrizione) VALUES (@id,@descrizione)"
            ' Parameters are added in the same order as their placeholders in the SQL, because
            ' OleDb text commands bind parameters by position, not by name.
            aggiungi_parametro(cmd, "@id", OleDbType.Integer, obj.id)
            ' Appending an empty string turns a Nothing description into empty text, so the
            ' parameter gets a string value.
            aggiungi_parametro(cmd, "@descrizione", OleDbType.LongVarChar, obj.scalarino & "")
            cmd.CommandText = query
            cmd.Transaction = tr
            cmd.ExecuteNonQuery()
            tr.Commit()
            cmd.Dispose()
            cmd = Nothing
            tr.Dispose()
            tr = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            ritorno = True
        Catch ex As Exception
            ' Rollback is attempted only when tr was assigned; a failure in Open leaves it
            ' Nothing, so only the connection is disposed.
            If tr IsNot Nothing Then tr.Rollback()
            If cn IsNot Nothing Then cn.Dispose()
            ritorno = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ritorno
    End Function


    ''' <summary>
    ''' Rewrites the description of the row whose id equals obj.id. If no row has that id, zero rows
    ''' are affected and the method still returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_scalarino) As Boolean
        Dim ritorno As Boolean = False
        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection = Nothing
        Dim tr As OleDbTransaction = Nothing
        Try
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            tr = cn.BeginTransaction()
            cmd = New OleDbCommand
            cmd.Connection = cn
            query = "UPDATE scalarino SET descrizione=@descrizione WHERE id=@id"
            ' Here descrizione comes before id to match the SET ... WHERE order of the
            ' placeholders. Swapping these two lines would bind the text to id and the number to
            ' descrizione.
            aggiungi_parametro(cmd, "@descrizione", OleDbType.LongVarChar, obj.scalarino & "")
            aggiungi_parametro(cmd, "@id", OleDbType.Integer, obj.id)
            cmd.CommandText = query
            cmd.Transaction = tr
            cmd.ExecuteNonQuery()
            tr.Commit()
            cmd.Dispose()
            cmd = Nothing
            tr.Dispose()
            tr = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            ritorno = True
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            If cn IsNot Nothing Then cn.Dispose()
            ritorno = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ritorno
    End Function


    ''' <summary>
    ''' Asks for confirmation first, and a No returns False without opening a connection. Otherwise
    ''' it deletes the row with obj.id and returns True even if no row matched.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_scalarino) As Boolean
        Dim ritorno As Boolean = False
        Dim risposta As Integer
        risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", vbYesNo, titolo_libreria)
        If risposta = vbNo Then
            ritorno = False
            Return ritorno
        End If

        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection = Nothing
        Dim tr As OleDbTransaction = Nothing
        Try
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            tr = cn.BeginTransaction()
            cmd = New OleDbCommand
            cmd.Connection = cn
            query = "DELETE FROM scalarino  WHERE id=@id"
            aggiungi_parametro(cmd, "@id", OleDbType.Integer, obj.id)
            cmd.CommandText = query
            cmd.Transaction = tr
            cmd.ExecuteNonQuery()
            tr.Commit()
            cmd.Dispose()
            cmd = Nothing
            tr.Dispose()
            tr = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            ritorno = True
        Catch ex As Exception
            If tr IsNot Nothing Then tr.Rollback()
            If cn IsNot Nothing Then cn.Dispose()
            ritorno = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ritorno
    End Function


    ''' <summary>
    ''' Returns Nothing instead of an empty list when the table has no rows, and also Nothing after
    ''' the message when the query fails. Callers must therefore test for Nothing before iterating.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_scalarino)
        Dim ritorno As List(Of tabella_scalarino) = Nothing
        Try
            query = "SELECT id,descrizione FROM scalarino "
            Dim cn As New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDbCommand()
            cmd.Connection = cn
            cmd.CommandText = query
            Dim rdr As OleDbDataReader = cmd.ExecuteReader
            If rdr.HasRows Then
                Dim lista As New List(Of tabella_scalarino)
                Do While rdr.Read
                    Dim obj As New tabella_scalarino
                    With obj
                        .id = rdr("id")
                        ' ToString turns a NULL description into empty text instead of throwing.
                        .scalarino = rdr("descrizione").ToString
                    End With
                    lista.Add(obj)
                    obj = Nothing
                Loop
                ritorno = lista
            End If
            rdr.Close()
            rdr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ritorno = Nothing
        End Try
        Return ritorno
    End Function


    ''' <summary>
    ''' Reads numeroindice from the indici row with idindice 66, adds one, writes the new value back
    ''' and returns it, all in one transaction. For example, a stored 41 becomes 42 and 42 is
    ''' returned. If there is no row 66, Read finds nothing and reading the column throws, so the
    ''' transaction rolls back and -1 is returned.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim ritorno As Integer
        Dim tr As OleDbTransaction = Nothing
        Dim cn As OleDbConnection = Nothing
        Dim rdr As OleDbDataReader = Nothing
        Try
            ritorno = -1
            cn = New OleDbConnection()
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            tr = cn.BeginTransaction
            Dim cmd As New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=66"
            cmd.Connection = cn
            cmd.CommandText = query
            cmd.Transaction = tr
            rdr = cmd.ExecuteReader
            Dim indice As Integer = 0
            rdr.Read()
            indice = rdr("numeroindice")
            indice = indice + 1
            ' The reader must be closed before the UPDATE runs, because the connection cannot
            ' serve another command while a reader is open on it.
            rdr.Close()
            rdr = Nothing
            Dim cmm As New OleDbCommand()
            query = "UPDATE indici SET numeroindice=" & indice & " WHERE idindice=66"
            cmm.Connection = cn
            cmm.CommandText = query
            cmm.Transaction = tr
            cmm.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            cmm.Dispose()
            cmm = Nothing
            tr.Commit()
            tr.Dispose()
            tr = Nothing
            cn.Dispose()
            cn.Close()
            cn = Nothing
            ritorno = indice
        Catch ex As Exception
            ' The reader is closed first so the rollback can run; the transaction and then the
            ' connection are released after it.
            If rdr IsNot Nothing Then rdr.Close()
            If tr IsNot Nothing Then
                tr.Rollback()
                tr.Dispose()
            End If
            tr = Nothing
            If cn IsNot Nothing Then cn.Dispose()

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            ritorno = -1
        End Try
        Return ritorno
    End Function

End Class
