' Keeps entries in the assegni table of an OLE DB database, each pairing an integer idass with an
' nmass text. The database does not generate idass, so callers supply it, and idultimo_assegno
' proposes the next value as the highest id plus one. Inserts of a whole list, updates and deletes
' run in transactions that are rolled back on error; reads turn rows into tabella_numero_assegni
' objects. Each method opens and closes its own connection, and every method except crea_tabella
' reports errors in a message box, returning False, Nothing or -1 instead of throwing.
Imports System.Data.OleDb
Public Class manager_tabella_assegni
    ''' <summary>
    ''' SQL text of the current operation, reassigned at the start of every method that uses it.
    ''' </summary>
    Dim query As String
    Dim stringa_di_connesione As String
    ''' <summary>
    ''' Only stores the connection string used by every later method.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Creates the assegni table with idass as a plain INTEGER primary key, so the database rejects
    ''' a second row with the same id and never numbers rows itself. Unlike the other methods, a
    ''' failure shows no message: it disposes the connection and returns False.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim funzione_riuscita As Boolean = False
        Dim oleDBconnessione As New OleDbConnection
        Try
            query = "CREATE TABLE assegni " & _
          "(idass INTEGER PRIMARY KEY ," & _
          "nmass VARCHAR(50))"
            Dim sqlComand As OleDbCommand
            oleDBconnessione.ConnectionString = stringa_di_connesione
            oleDBconnessione.Open()
            sqlComand = New OleDbCommand(query, oleDBconnessione)
            sqlComand.ExecuteNonQuery()
            sqlComand = Nothing
            oleDBconnessione.Close()
            oleDBconnessione = Nothing
            funzione_riuscita = True
        Catch ex As Exception
            If oleDBconnessione IsNot Nothing Then oleDBconnessione.Dispose()
            funzione_riuscita = False
        End Try
        Return funzione_riuscita
    End Function
    ''' <summary>
    ''' Inserts every item of the list inside one transaction. If any row fails, for example on a
    ''' duplicate idass, the rollback removes the rows already sent and nothing is stored. An empty
    ''' list runs no INSERT, commits an empty transaction and still returns True after
    ''' conferma_inserimento.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As List(Of tabella_numero_assegni)) As Boolean
        Dim funzione_riuscita As Boolean = False
        Dim sqlTrans As OleDbTransaction = Nothing
        Dim oleDbconnessione As New OleDbConnection
        Try
            oleDbconnessione.ConnectionString = stringa_di_connesione
            oleDbconnessione.Open()
            sqlTrans = oleDbconnessione.BeginTransaction()
            For indice = 0 To obj.Count - 1
                ' Each item gets its own command, enlisted in the shared transaction and disposed
                ' right after it runs.
                Dim cmd As New OleDbCommand
                cmd.Connection = oleDbconnessione
                query = "INSERT INTO assegni (idass,nmass) VALUES (@idass,@nmass)"
                '----------------------------------------------------------------------------------------
                aggiungi_parametro(cmd, "@idass", OleDbType.Integer, obj(indice).id_assegno)
                ' idass comes first and nmass second, matching the placeholder order of the
                ' INSERT, since OleDb binds parameters by position.
                aggiungi_parametro(cmd, "@nmass", OleDbType.VarChar, obj(indice).numero_assegno & "")
                '-----------------------------------------------------------------------------------------
                cmd.CommandText = query
                cmd.Transaction = sqlTrans
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cmd = Nothing
            Next
            ' Commit happens once, after the loop, so the list is stored all together or not at
            ' all.
            sqlTrans.Commit()
            sqlTrans.Dispose()
            sqlTrans = Nothing
            oleDbconnessione.Close()
            oleDbconnessione.Dispose()
            oleDbconnessione = Nothing
            funzione_riuscita = True
            conferma_inserimento()
        Catch ex As Exception
            If sqlTrans IsNot Nothing Then sqlTrans.Rollback()
            If oleDbconnessione IsNot Nothing Then oleDbconnessione.Dispose()
            funzione_riuscita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return funzione_riuscita
    End Function
    ''' <summary>
    ''' Changes the nmass text of the row with obj.id_assegno; the id itself cannot be altered here.
    ''' cmd is declared before Try so that the Catch block can dispose it if the update fails.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_numero_assegni) As Boolean
        Dim funzione_riuscita As Boolean = False
        Dim sqlTrans As OleDbTransaction = Nothing
        Dim oleDbconnessione As New OleDbConnection
        Dim cmd As New OleDbCommand
        Try
            oleDbconnessione.ConnectionString = stringa_di_connesione
            oleDbconnessione.Open()
            sqlTrans = oleDbconnessione.BeginTransaction()
            cmd.Connection = oleDbconnessione
            query = "UPDATE assegni SET nmass=@nmass WHERE idass=@idass"
            '----------------------------------------------------------------------------------------
            aggiungi_parametro(cmd, "@nmass", OleDbType.VarChar, obj.numero_assegno & "")
            ' idass is added after nmass because its placeholder comes last in the UPDATE text.
            aggiungi_parametro(cmd, "@idass", OleDbType.Integer, obj.id_assegno)
            '-----------------------------------------------------------------------------------------
            cmd.CommandText = query
            cmd.Transaction = sqlTrans
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            sqlTrans.Commit()
            sqlTrans.Dispose()
            sqlTrans = Nothing
            oleDbconnessione.Close()
            oleDbconnessione.Dispose()
            oleDbconnessione = Nothing
            funzione_riuscita = True
            conferma_aggiornamento()
        Catch ex As Exception
            If sqlTrans IsNot Nothing Then sqlTrans.Rollback()
            If cmd IsNot Nothing Then cmd.Dispose()
            If oleDbconnessione IsNot Nothing Then oleDbconnessione.Dispose()
            funzione_riuscita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return funzione_riuscita
    End Function
    ''' <summary>
    ''' Returns every row of assegni with no ORDER BY, so the order is whatever the database yields.
    ''' Returns Nothing for an empty table as well as on error.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_numero_assegni)
        Dim lista_record As List(Of tabella_numero_assegni) = Nothing
        Dim oleDBconnessione As New OleDbConnection
        Dim tabella_record As OleDbDataReader = Nothing
        Try
            query = "SELECT idass,nmass FROM assegni "
            oleDBconnessione.ConnectionString = stringa_di_connesione
            oleDBconnessione.Open()
            Dim sqlComand As New OleDbCommand
            sqlComand.Connection = oleDBconnessione
            sqlComand.CommandText = query
            tabella_record = sqlComand.ExecuteReader
            If tabella_record.HasRows Then
                lista_record = New List(Of tabella_numero_assegni)
                While tabella_record.Read
                    Dim rec As New tabella_numero_assegni
                    With rec
                        ' nmass goes through ToString, so a null value becomes an empty string;
                        ' idass is assigned as read.
                        .id_assegno = tabella_record("idass")
                        .numero_assegno = tabella_record("nmass").ToString
                    End With
                    lista_record.Add(rec)
                End While
            End If
            tabella_record.Close()
            tabella_record = Nothing
            sqlComand.Dispose()
            sqlComand = Nothing
            oleDBconnessione.Close()
            oleDBconnessione.Dispose()
            oleDBconnessione = Nothing
        Catch ex As Exception
            If tabella_record IsNot Nothing Then tabella_record.Close()
            If oleDBconnessione IsNot Nothing Then oleDBconnessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            lista_record = Nothing
        End Try
        Return lista_record
    End Function
    ''' <summary>
    ''' Deletes by id, so at most one row is removed, because idass is the primary key.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_numero_assegni) As Boolean
        Dim funzione_riuscita As Boolean = False
        Dim sqlTrans As OleDbTransaction = Nothing
        Dim oleDbconnessione As New OleDbConnection
        Try
            oleDbconnessione.ConnectionString = stringa_di_connesione
            oleDbconnessione.Open()
            sqlTrans = oleDbconnessione.BeginTransaction()
            Dim cmd As New OleDbCommand
            cmd.Connection = oleDbconnessione
            query = "DELETE FROM assegni  WHERE idass=@idass"
            '----------------------------------------------------------------------------------------
            aggiungi_parametro(cmd, "@idass", OleDbType.Integer, obj.id_assegno)
            '-----------------------------------------------------------------------------------------
            cmd.CommandText = query
            cmd.Transaction = sqlTrans
            cmd.ExecuteNonQuery()
            sqlTrans.Commit()
            cmd.Dispose()
            cmd = Nothing
            sqlTrans.Dispose()
            sqlTrans = Nothing
            oleDbconnessione.Close()
            oleDbconnessione.Dispose()
            oleDbconnessione = Nothing
            funzione_riuscita = True
        Catch ex As Exception
            If sqlTrans IsNot Nothing Then sqlTrans.Rollback()
            If oleDbconnessione IsNot Nothing Then oleDbconnessione.Dispose()
            funzione_riuscita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return funzione_riuscita
    End Function
    ''' <summary>
    ''' Deletes by nmass instead of by id. Since nmass has no unique constraint, every row with
    ''' exactly that text is removed in the one transaction.
    ''' </summary>
    Public Function elimina_assegno(ByVal obj As tabella_numero_assegni) As Boolean
        Dim funzione_riuscita As Boolean = False
        Dim sqlTrans As OleDbTransaction = Nothing
        Dim oleDbconnessione As New OleDbConnection
        Try
            oleDbconnessione.ConnectionString = stringa_di_connesione
            oleDbconnessione.Open()
            sqlTrans = oleDbconnessione.BeginTransaction()
            Dim cmd As New OleDbCommand
            cmd.Connection = oleDbconnessione
            query = "DELETE FROM assegni  WHERE nmass=@nmass"
            '----------------------------------------------------------------------------------------
            aggiungi_parametro(cmd, "@nmass", OleDbType.VarChar, obj.numero_assegno & "")
            '-----------------------------------------------------------------------------------------
            cmd.CommandText = query
            cmd.Transaction = sqlTrans
            cmd.ExecuteNonQuery()
            sqlTrans.Commit()
            cmd.Dispose()
            cmd = Nothing
            sqlTrans.Dispose()
            sqlTrans = Nothing
            oleDbconnessione.Close()
            oleDbconnessione.Dispose()
            oleDbconnessione = Nothing
            funzione_riuscita = True
        Catch ex As Exception
            If sqlTrans IsNot Nothing Then sqlTrans.Rollback()
            If oleDbconnessione IsNot Nothing Then oleDbconnessione.Dispose()
            funzione_riuscita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return funzione_riuscita
    End Function
    ''' <summary>
    ''' Returns rows whose nmass contains the given text anywhere. Wrapping the text in % makes a
    ''' LIKE pattern, so "12" becomes "%12%" and matches "120" and "A512". An empty or Nothing
    ''' argument gives "%%", which matches every non-null nmass. As in elenco_record, no match
    ''' returns Nothing.
    ''' </summary>
    Public Function elenco_record_filtra(ByVal nmass As String) As List(Of tabella_numero_assegni)
        Dim lista_record As List(Of tabella_numero_assegni) = Nothing
        Dim oleDBconnessione As New OleDbConnection
        Dim tabella_record As OleDbDataReader = Nothing
        Try
            query = "SELECT idass,nmass FROM assegni "
            query &= " WHERE nmass LIKE @nmass"
            oleDBconnessione.ConnectionString = stringa_di_connesione
            oleDBconnessione.Open()
            Dim sqlComand As New OleDbCommand
            sqlComand.Connection = oleDBconnessione
            sqlComand.CommandText = query
            '-----------------------------------------------------
            aggiungi_parametro(sqlComand, "@nmass", OleDbType.VarChar, "%" & nmass & "%")
            '-----------------------------------------------------
            tabella_record = sqlComand.ExecuteReader
            If tabella_record.HasRows Then
                lista_record = New List(Of tabella_numero_assegni)
                While tabella_record.Read
                    Dim rec As New tabella_numero_assegni
                    With rec
                        .id_assegno = tabella_record("idass")
                        .numero_assegno = tabella_record("nmass").ToString
                    End With
                    lista_record.Add(rec)
                End While
            End If
            tabella_record.Close()
            tabella_record = Nothing
            sqlComand.Dispose()
            sqlComand = Nothing
            oleDBconnessione.Close()
            oleDBconnessione.Dispose()
            oleDBconnessione = Nothing
        Catch ex As Exception
            If tabella_record IsNot Nothing Then tabella_record.Close()
            If oleDBconnessione IsNot Nothing Then oleDBconnessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            lista_record = Nothing
        End Try
        Return lista_record
    End Function
    ''' <summary>
    ''' Proposes the id for the next new row by reading the highest idass and adding one: with ids
    ''' 3, 7 and 9 it returns 10. The value is only computed, not reserved, so the caller must use
    ''' it in the following insert. Returns -1 when the query fails.
    ''' </summary>
    Public Function idultimo_assegno() As Integer
        Dim sqlTrans As OleDbTransaction = Nothing
        Dim oleDbconnessione As New OleDbConnection
        Try
            ' Declared inside Try, so the Catch path returns -1 directly rather than through this
            ' variable.
            Dim funzione_riuscita As Integer = -1
            oleDbconnessione.ConnectionString = stringa_di_connesione
            oleDbconnessione.Open()
            sqlTrans = oleDbconnessione.BeginTransaction()
            Dim cmd As New OleDbCommand
            Dim idultimo As Integer
            query = "SELECT TOP 1 idass FROM assegni ORDER BY idass DESC"
            cmd.Connection = oleDbconnessione
            cmd.CommandText = query
            cmd.Transaction = sqlTrans
            ' esecuzione della query
            idultimo = cmd.ExecuteScalar
            ' Zero stands for the empty table and yields 1 as the first id; any other maximum is
            ' incremented, so 9 becomes 10.
            If idultimo = 0 Then
                idultimo = 1
            Else
                idultimo += 1
            End If
            cmd.Dispose()
            cmd = Nothing
            sqlTrans.Commit()
            sqlTrans.Dispose()
            sqlTrans = Nothing
            oleDbconnessione.Dispose()
            oleDbconnessione.Close()
            oleDbconnessione = Nothing
            funzione_riuscita = idultimo
            Return funzione_riuscita
        Catch ex As Exception
            ' Rolls back and releases the transaction before showing the error and returning -1 as
            ' the failure marker.
            If sqlTrans IsNot Nothing Then
                sqlTrans.Rollback()
                sqlTrans.Dispose()
            End If
            sqlTrans = Nothing
            If oleDbconnessione IsNot Nothing Then oleDbconnessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return -1
        End Try
    End Function
End Class
