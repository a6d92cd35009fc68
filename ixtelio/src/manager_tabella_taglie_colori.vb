' Manages the size, colour and barcode variants of articles in taglie_colori, and reads stock
' totals from magazzino, over OLE DB with one connection per call. Between calls, the only state
' kept is the connection string from the constructor. inserimento_record replaces an article's
' whole variant set in one transaction, and the listing and lookup methods map rows into
' tabella_taglie_colori objects. contatore_record hands out the next value of counter 14 in
' indici. aggiornamento_record and elimina_record act on the categorie table through
' tabella_categorie; they are gated by campi_obbligatori and by a confirmation prompt
' respectively.
Imports System
Imports System.Data.OleDb
Imports System.Collections.Generic

Public Class manager_tabella_taglie_colori
    Private query As String
    Private stringa_di_connesione As String
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' The table has no key or unique constraint, so duplicate barcodes are not rejected by the
    ''' table itself. Any failure, including a table that already exists, returns False silently.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim ritorno As Boolean = False
        Dim cn As OleDb.OleDbConnection = Nothing
        Try
            query = "CREATE TABLE taglie_colori (fkart INTEGER,taglia VARCHAR(50),colore VARCHAR(50),codbarre VARCHAR(50))"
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
    ''' Returns how many variant rows carry the barcode, so 0 means it is unused. A Nothing barcode
    ''' is sent as empty text. On error a message is shown and 0 is returned, which is the same
    ''' value an unused barcode gives.
    ''' </summary>
    Public Function conta_barcode(barcode As String) As Integer
        Dim ritorno As Integer = 0
        Try
            query = "SELECT Count(codbarre) FROM taglie_colori  WHERE codbarre=@codbarre"
            Dim cn As New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDbCommand()
            aggiungi_parametro(cmd, "@codbarre", OleDbType.VarChar, barcode & "")
            cmd.Connection = cn
            cmd.CommandText = query
            ' ExecuteScalar returns the COUNT as an Object, which is converted to Integer on
            ' assignment.
            ritorno = cmd.ExecuteScalar
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ritorno = 0
        End Try
        Return ritorno
    End Function


    ''' <summary>
    ''' True means a required field is missing and the record must not be saved. The checks stop at
    ''' the first gap, so an id_categoria of 0 is reported before an empty description. A Nothing
    ''' description also counts as empty, because VB's string = treats Nothing as "".
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_categorie) As Boolean
        Dim ritorno As Boolean = False
        If obj.id_categoria = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            ritorno = True
            Return ritorno
        End If
        If obj.descrizione_categoria = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            ritorno = True
            Return ritorno
        End If
        Return ritorno
    End Function

    ''' <summary>
    ''' Replaces all of article fkarticolo's variants with the rows in obj, doing the delete and
    ''' every insert in one transaction. A failure on any row therefore also undoes the delete, and
    ''' the previous set stays intact. For example, an article with three stored rows saved with a
    ''' list of two ends with exactly those two. An empty list deletes all of the article's rows and
    ''' returns True. The fk_articolo values inside the list items are not used.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As List(Of tabella_taglie_colori), fkarticolo As Integer) As Boolean
        Dim ritorno As Boolean = False
        Dim tr As OleDbTransaction = Nothing
        Dim cn As OleDbConnection = Nothing
        Try
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            tr = cn.BeginTransaction()
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            ' Only rows for fkarticolo are removed, and each inserted row is stored under
            ' fkarticolo.
            query = "DELETE FROM taglie_colori WHERE fkart=" & fkarticolo
            cmd.CommandText = query
            cmd.Transaction = tr
            cmd.ExecuteNonQuery()
            cmd = Nothing
            For ct = 0 To obj.Count - 1
                ' A new command per row gives each INSERT its own parameter set, which is added in
                ' placeholder order because OleDb binds by position.
                Dim cmm As New OleDbCommand
                cmm.Connection = cn
                query = "INSERT INTO taglie_colori (fkart,taglia,colore,codbarre) VALUES (@fkart,@taglia,@colore,@codbarre)"
                aggiungi_parametro(cmm, "@fkart", OleDbType.Integer, fkarticolo)
                aggiungi_parametro(cmm, "@taglia", OleDbType.VarChar, obj(ct).taglia & "")
                aggiungi_parametro(cmm, "@colore", OleDbType.VarChar, obj(ct).colore & "")
                aggiungi_parametro(cmm, "@codbarre", OleDbType.VarChar, obj(ct).barcode & "")
                cmm.CommandText = query
                cmm.Transaction = tr
                cmm.ExecuteNonQuery()
                cmm = Nothing
            Next
            tr.Commit()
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
    ''' Returns False without touching the database if campi_obbligatori reports a missing field.
    ''' Otherwise it updates descrizione_categoria of the categorie row with obj.id_categoria in a
    ''' transaction.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_categorie) As Boolean
        Dim ritorno As Boolean = False
        If campi_obbligatori(obj) = True Then
            ritorno = False
            Return ritorno
        End If
        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection
        Dim tr As OleDbTransaction = Nothing
        Try
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            tr = cn.BeginTransaction()
            cmd = New OleDbCommand
            cmd.Connection = cn
            query = "UPDATE categorie SET descrizione_categoria=@descrizione_categoria WHERE id_categoria=@id_categoria"
            aggiungi_parametro(cmd, "@descrizione_categoria", OleDbType.VarChar, obj.descrizione_categoria & "")
            aggiungi_parametro(cmd, "@id_categoria", OleDbType.Integer, obj.id_categoria)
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
            ritorno = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return ritorno
    End Function


    ''' <summary>
    ''' After a Yes, deletes the categorie row with obj.id_categoria; a No returns False without any
    ''' database access. An id that matches no row still commits and returns True.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_categorie) As Boolean
        Dim ritorno As Boolean = False
        Dim risposta As Integer
        risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", vbYesNo, titolo_libreria)
        If risposta = vbNo Then
            ritorno = False
            Return ritorno
        End If

        Dim cmd As OleDbCommand
        Dim cn As OleDbConnection
        Dim tr As OleDbTransaction = Nothing
        Try
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            tr = cn.BeginTransaction()
            cmd = New OleDbCommand
            cmd.Connection = cn
            query = "DELETE FROM categorie  WHERE id_categoria=@id_categoria"
            aggiungi_parametro(cmd, "@id_categoria", OleDbType.Integer, obj.id_categoria)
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
            ritorno = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' Lists taglia, colore and barcode for each variant of article idart; fk_articolo, qta and
    ''' giacenza keep their defaults. Returns Nothing rather than an empty list when there are no
    ''' variants, and also Nothing after a message on error.
    ''' </summary>
    Public Function elenco_record(idart As Integer) As List(Of tabella_taglie_colori)
        Dim ritorno As List(Of tabella_taglie_colori) = Nothing
        Try
            query = "SELECT taglia,colore,codbarre FROM taglie_colori WHERE fkart=" & idart
            Dim cn As New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDbCommand()
            cmd.Connection = cn
            cmd.CommandText = query
            Dim rdr As OleDbDataReader = cmd.ExecuteReader
            If rdr.HasRows Then
                Dim lista As New List(Of tabella_taglie_colori)
                Do While rdr.Read
                    Dim obj As New tabella_taglie_colori
                    With obj
                        .taglia = rdr("taglia").ToString
                        .colore = rdr("colore").ToString
                        .barcode = rdr("codbarre").ToString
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
    ''' Only the first row matching the barcode is read, including its article id; further rows with
    ''' the same barcode are ignored. Returns Nothing when nothing matches or on error.
    ''' </summary>
    Public Function dettagli_record(ByVal barcode As String) As tabella_taglie_colori
        Dim ritorno As tabella_taglie_colori = Nothing
        Try
            query = "SELECT fkart,codbarre,taglia,colore FROM taglie_colori  WHERE codbarre=@codbarre"
            Dim cn As New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDbCommand()
            aggiungi_parametro(cmd, "@codbarre", OleDbType.VarChar, barcode)
            cmd.Connection = cn
            cmd.CommandText = query
            Dim rdr As OleDbDataReader = cmd.ExecuteReader
            If rdr.HasRows Then
                rdr.Read()
                Dim obj As New tabella_taglie_colori
                With obj
                    .fk_articolo = rdr("fkart")
                    .barcode = rdr("codbarre").ToString
                    .taglia = rdr("taglia").ToString
                    .colore = rdr("colore").ToString
                End With
                ritorno = obj
                obj = Nothing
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
    ''' Computes stock for each size and colour of article idart as total carico minus total scarico
    ''' in magazzino. An idmag above 0 limits the sum to that warehouse, while 0 or less sums across
    ''' all warehouses. For example, carichi of 10 and 5 with a scarico of 3 give a giacenza of 12.
    ''' Returns Nothing when there are no movements or on error.
    ''' </summary>
    Public Function elenco_record_giacenza(idart As Integer, idmag As Integer) As List(Of tabella_taglie_colori)
        Dim ritorno As List(Of tabella_taglie_colori) = Nothing
        Try
            query = "SELECT taglia,colore,SUM(carico)-SUM(scarico) AS giac FROM magazzino WHERE fk_articolo=" & idart
            If idmag > 0 Then
                query = query & " AND fk_magazzino=" & idmag
            End If
            ' GROUP BY is appended last because it must follow the optional warehouse filter.
            query = query & " GROUP BY taglia,colore"

            Dim cn As New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDbCommand()
            cmd.Connection = cn
            cmd.CommandText = query
            Dim rdr As OleDbDataReader = cmd.ExecuteReader
            If rdr.HasRows Then
                Dim lista As New List(Of tabella_taglie_colori)
                Do While rdr.Read
                    Dim obj As New tabella_taglie_colori
                    With obj
                        .taglia = rdr("taglia").ToString
                        .colore = rdr("colore").ToString
                        .giacenza = rdr("giac")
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
    ''' Reads numeroindice of indici row 14, adds one, stores it and returns it in one transaction.
    ''' It returns -1 after a rollback on any error, including a missing row.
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
            query = "SELECT * FROM indici WHERE idindice=14"
            cmd.Connection = cn
            cmd.CommandText = query
            cmd.Transaction = tr
            rdr = cmd.ExecuteReader
            Dim indice As Integer = 0
            rdr.Read()
            indice = rdr("numeroindice")
            indice = indice + 1
            ' Closed before the UPDATE, because the connection cannot run another command while
            ' this reader is open.
            rdr.Close()
            rdr = Nothing
            Dim cmm As New OleDbCommand()
            query = "UPDATE indici SET numeroindice=" & indice & " WHERE idindice=14"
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
