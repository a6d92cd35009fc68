' Reads single integer values from the database for the warehouse movement manager. It finds the
' highest id_magazzino for a year, optionally narrowed to one nomeclatore code, and reads stored
' counters from the indici and nomeclatore_sian tables. Every function follows the same sequence:
' open a new OleDb connection from stringa_di_connesione, begin a transaction, run one read, then
' commit, dispose and return the value. Errors raised inside the Try show a message box and make
' the result -1. The only state the functions share is the query variable, which each one
' overwrites.
Imports System.Data.OleDb
Partial Public Class manager_tabella_movimenti_magazzino

    Enum stato
        tutti
        solo_carichi
        solo_scarichi
        undefined
        SENZASCARTIALMAXRACCOLTA
    End Enum

    ''' <summary>
    ''' Returns the highest id_magazzino for the year among rows with fktracciaimb=0. When no row
    ''' matches, the empty scalar converts to 0. It returns -1 on error.
    ''' </summary>
    Public Function ultimo_numero_id_da_magazzino1(ByVal anno As Integer) As Integer
        query = ""

        Dim tr As OleDbTransaction = Nothing
        Dim cn As New OleDbConnection
        cn.ConnectionString = stringa_di_connesione
        ' Opening happens before the Try, so a connection failure reaches the caller as an
        ' exception rather than as -1.
        cn.Open()
        Dim numero_ritornato As Integer
        Try
            numero_ritornato = -1

            tr = cn.BeginTransaction
            Dim cm As New OleDbCommand

            ' TOP 1 together with the descending order selects the largest id_magazzino for the
            ' year.
            query = "SELECT TOP 1 id_magazzino FROM magazzino WHERE anno=@anno AND fktracciaimb=0 ORDER BY id_magazzino DESC"
            cm.Connection = cn

            function_dll.aggiungi_parametro(cm, "@anno", OleDbType.Integer, anno)

            cm.CommandText = query
            cm.Transaction = tr
            Dim id As Integer = cm.ExecuteScalar
            cm.Dispose()
            cm = Nothing
            tr.Commit()
            tr.Dispose()
            tr = Nothing
            cn.Dispose()
            cn.Close()
            cn = Nothing

            numero_ritornato = id
        Catch ex As Exception
            tr.Rollback()
            tr.Dispose()
            tr = Nothing

            cn.Dispose()
            cn.Close()
            cn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            numero_ritornato = -1
        End Try
        Return numero_ritornato
    End Function

    ''' <summary>
    ''' Returns the highest id_magazzino for the year and nomeclatore code. It returns 0 when no row
    ''' matches, because the empty scalar converts to 0, and -1 on an error inside the Try. Unlike
    ''' ultimo_numero_id_da_magazzino1 it does not filter on fktracciaimb.
    ''' </summary>
    Public Function ultimo_numero_id_da_magazzino1_e_nomeclatore(ByVal anno As Integer, ByVal fknomeclatore As Integer) As Integer
        query = ""

        Dim tr As OleDbTransaction = Nothing
        Dim cn As New OleDbConnection
        cn.ConnectionString = stringa_di_connesione
        cn.Open()
        Dim numero_ritornato As Integer
        Try
            numero_ritornato = -1

            tr = cn.BeginTransaction
            Dim cm As New OleDbCommand

            query = "SELECT TOP 1 id_magazzino FROM magazzino WHERE anno=@anno and fk_nomeclatore=@fk_nomeclatore"
            ' For the codes -8, -30 and -12 the search is limited to rows with scarico>0. Any
            ' other code, including other negative values, uses only the year and code filter.
            If fknomeclatore = -8 Then
                query += " AND scarico>0"
            End If

            If fknomeclatore = -30 Then
                query += " AND scarico>0"
            End If

            If fknomeclatore = -12 Then
                query += " AND scarico>0"
            End If

            ' ORDER BY is appended only after the optional scarico filter, so every variant still
            ' ends with the ordering that TOP 1 relies on.
            query += " ORDER BY id_magazzino DESC"

            cm.Connection = cn

            ' OleDb binds parameters by position, not by name, so @anno must be added before
            ' @fk_nomeclatore to match their order in the SQL.
            function_dll.aggiungi_parametro(cm, "@anno", OleDbType.Integer, anno)
            function_dll.aggiungi_parametro(cm, "@fk_nomeclatore", OleDbType.Integer, fknomeclatore)

            cm.CommandText = query
            cm.Transaction = tr
            Dim id As Integer = cm.ExecuteScalar
            cm.Dispose()
            cm = Nothing
            tr.Commit()
            tr.Dispose()
            tr = Nothing
            cn.Dispose()
            cn.Close()
            cn = Nothing

            numero_ritornato = id
        Catch ex As Exception
            tr.Rollback()
            tr.Dispose()
            tr = Nothing

            cn.Dispose()
            cn.Close()
            cn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            numero_ritornato = -1
        End Try
        Return numero_ritornato
    End Function

    ''' <summary>
    ''' Returns numeroindice from the indici row whose idindice is 30, or -1 if the read fails.
    ''' </summary>
    Public Function ultimo_numero_da_tabella_indici() As Integer
        query = ""

        Dim tr As OleDbTransaction = Nothing
        Dim cn As New OleDbConnection
        cn.ConnectionString = stringa_di_connesione
        cn.Open()
        Dim numero_ritornato As Integer
        Try
            numero_ritornato = -1

            tr = cn.BeginTransaction
            Dim cm As New OleDbCommand

            query = "SELECT * FROM indici WHERE idindice=30"
            cm.Connection = cn
            cm.CommandText = query
            cm.Transaction = tr
            Dim reader As OleDbDataReader = cm.ExecuteReader
            Dim id As Integer = 0
            ' The result of Read is not checked. If no row exists, the column access on the next
            ' line throws. A null numeroindice also fails the Integer conversion. Both cases go to
            ' the Catch and return -1.
            reader.Read()
            id = reader("numeroindice")
            reader.Close()
            reader = Nothing
            cm.Dispose()
            cm = Nothing
            tr.Commit()
            tr.Dispose()
            tr = Nothing
            cn.Dispose()
            cn.Close()
            cn = Nothing

            numero_ritornato = id
        Catch ex As Exception
            tr.Rollback()
            tr.Dispose()
            tr = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            numero_ritornato = -1

            cn.Dispose()
            cn.Close()
            cn = Nothing
        End Try
        Return numero_ritornato
    End Function


    ''' <summary>
    ''' Returns idoperazione1 from the nomeclatore_sian row for the given id. A missing row or a
    ''' null value throws during the read and ends in the Catch, which shows a message box and
    ''' returns -1, as in ultimo_numero_da_tabella_indici.
    ''' </summary>
    Public Function ultimo_numero_da_tabella_nomeclatore(ByVal id_nomeclatore As Integer) As Integer
        query = ""

        Dim tr As OleDbTransaction = Nothing
        Dim cn As New OleDbConnection
        cn.ConnectionString = stringa_di_connesione
        cn.Open()
        Dim numero_ritornato As Integer
        Try
            numero_ritornato = -1

            tr = cn.BeginTransaction
            Dim cm As New OleDbCommand

            query = "SELECT * FROM nomeclatore_sian WHERE id_nomeclatore=" & id_nomeclatore
            cm.Connection = cn
            cm.CommandText = query
            cm.Transaction = tr
            Dim reader As OleDbDataReader = cm.ExecuteReader
            Dim id As Integer = 0
            reader.Read()
            id = reader("idoperazione1")
            reader.Close()
            reader = Nothing
            cm.Dispose()
            cm = Nothing
            ' The transaction only covers a read, so committing simply ends it before the
            ' connection is disposed.
            tr.Commit()
            tr.Dispose()
            tr = Nothing
            cn.Dispose()
            cn.Close()
            cn = Nothing

            numero_ritornato = id
        Catch ex As Exception
            tr.Rollback()
            tr.Dispose()
            tr = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            numero_ritornato = -1

            cn.Dispose()
            cn.Close()
            cn = Nothing
        End Try
        Return numero_ritornato
    End Function

End Class
