' Reads and writes the targhe, risorsa, registro_movimenti and categorie_sian tables through OleDb
' on the class's shared connection objcn, and enlists each command in objTr whenever that
' transaction is set. Every method first checks that objcn is open; if it is not, it shows
' function_dll's connection error and returns its default result, Nothing or False. Any exception
' is shown in a message box that names the method, and the method then returns Nothing or False.
' Write methods pass values through aggiungi_parametro in the same order as the SQL placeholders
' and return True only when exactly one row is affected. Read methods copy each row into a model
' object, and text columns go through ToString, so a DBNull in them becomes an empty string.
Imports System.Data.OleDb

Partial Public Class manager_bancadati
    Inherits Database

#Region "Form Test"
    ''' <summary>
    ''' Lists plates with their subject's denominazione, either all of them or only those of
    ''' obj.fksoggetto. It returns an empty list when nothing matches, and Nothing when the
    ''' connection is closed or any step throws, so callers can tell the two cases apart.
    ''' </summary>
    Public Function elenco_record_tabella_targhe(obj As model_targhe) As List(Of model_targhe)
        Dim objreturn As List(Of model_targhe) = Nothing
        Try

            If objcn.State = ConnectionState.Open Then
                Dim sql As String
                ' The INNER JOIN drops any targhe row whose fksog has no matching
                ' anagrafica.id_anagrafica, so such plates never appear in the result.
                sql = "SELECT idtarga,targa1,fksog,anagrafica.denominazione AS dnsg FROM targhe INNER JOIN anagrafica ON anagrafica.id_anagrafica=targhe.fksog"
                ' A Nothing obj, or a fksoggetto equal to its type's default value, skips the
                ' WHERE and returns the full list. For example, fksoggetto 12 appends " WHERE
                ' fksog=12" to the query.
                If Not IsNothing(obj) Then
                    If obj.fksoggetto <> Nothing Then
                        sql = sql & " WHERE " & "fksog=" & obj.fksoggetto
                    End If
                End If
                Dim objcommand As New OleDbCommand
                objcommand.CommandText = sql
                ' When objTr is set, the query runs inside that transaction and sees rows written
                ' earlier in it. ADO.NET refuses a command on a connection with a pending local
                ' transaction unless the command carries that transaction.
                If Not IsNothing(objTr) Then
                    objcommand.Transaction = objTr
                End If
                objcommand.Connection = objcn
                ' Clearing the command reference does not close the reader. The reader must be
                ' closed before objcn runs another command.
                Dim objdatareader As OleDbDataReader = objcommand.ExecuteReader
                objcommand = Nothing
                Dim lista_record As New List(Of model_targhe)
                ' When HasRows is False the loop is skipped, and the method returns an empty
                ' lista_record rather than Nothing.
                If objdatareader.HasRows Then
                    Do While objdatareader.Read
                        Dim objrecord As New model_targhe
                        With objrecord
                            ' idtarga and fksog are assigned without ToString, so a DBNull in
                            ' either one throws and the whole call returns Nothing through the
                            ' Catch.
                            .id_targa = objdatareader("idtarga")
                            .targa = objdatareader("targa1").ToString
                            .soggetto = objdatareader("dnsg").ToString
                            .fksoggetto = objdatareader("fksog")
                        End With
                        lista_record.Add(objrecord)
                        objrecord = Nothing
                    Loop
                End If
                objdatareader.Close()
                objdatareader = Nothing
                ' The list is handed out only after the reader is closed, so an exception during
                ' reading leaves objreturn as Nothing instead of a partial list.
                objreturn = lista_record
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - " & "elenco_record_tabella_targhe", MsgBoxStyle.Critical, "DrateZo")
            objreturn = Nothing
        End Try
        Return objreturn
    End Function
    ''' <summary>
    ''' Loads one plate by obj.id_targa, using the same join as the list method. It returns Nothing
    ''' when no row matches, when the connection is closed, or when obj is Nothing, because reading
    ''' its id then throws into the Catch.
    ''' </summary>
    Public Function dettagli_record_tabella_targhe(obj As model_targhe) As model_targhe
        Dim objreturn As model_targhe = Nothing
        Try

            If objcn.State = ConnectionState.Open Then
                Dim sql As String
                sql = "SELECT idtarga,fksog,targa1,anagrafica.denominazione AS dnsg FROM targhe INNER JOIN anagrafica ON anagrafica.id_anagrafica=targhe.fksog WHERE idtarga=@idtarga"
                Dim objcom As New OleDbCommand(sql, objcn)

                ' OleDb binds parameters by position, not by name. Here there is a single
                ' placeholder, so @idtarga simply fills it.
                aggiungi_parametro(objcom, "@idtarga", OleDbType.Integer, obj.id_targa)

                objcom.Connection = objcn
                If Not IsNothing(objTr) Then
                    objcom.Transaction = objTr
                End If

                Dim objdatareader As OleDbDataReader = objcom.ExecuteReader
                objcom = Nothing
                If objdatareader.HasRows Then
                    ' Only the first row is read, and any further rows with the same idtarga are
                    ' ignored.
                    objdatareader.Read()
                    Dim objrecord As New model_targhe
                    With objrecord
                        .id_targa = objdatareader("idtarga")
                        .fksoggetto = objdatareader("fksog")
                        .targa = objdatareader("targa1").ToString
                        .soggetto = objdatareader("dnsg").ToString
                    End With
                    objreturn = objrecord
                    objrecord = Nothing
                End If
                objdatareader.Close()
                objdatareader = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - " & "dettagli_record_tabella_targhe", MsgBoxStyle.Critical, "DrateZo")
            objreturn = Nothing
        End Try
        Return objreturn
    End Function
#End Region

#Region "TAVOLA TEST"
    ''' <summary>
    ''' Adds one risorsa row and returns True when the insert reports exactly one affected row. Two
    ''' guards run before that: an idrisorsa of -1, and a False answer from verifica_indice for that
    ''' id in risorsa.
    ''' </summary>
    Public Function inserimento_record_tabella_risorsa(obj As model_risorsa) As Boolean
        Dim objreturn As Boolean = False
        Try
            ' Exit Function returns the function's implicit return value, which is False for a
            ' Boolean. These early exits therefore give False whatever objreturn holds, after
            ' function_dll shows the matching error.
            If obj.idrisorsa = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then

                ' verifica_indice receives the table, the key column and the id, along with objcn
                ' and objTr, so it runs on the same connection and transaction as the insert that
                ' follows.
                If verifica_indice("risorsa", "idrisorsa", "", obj.idrisorsa, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If
                Dim sql As String = "INSERT INTO risorsa (idrisorsa,dsrisorsa) VALUES (@idrisorsa,@dsrisorsa)"
                Dim objcom As New OleDbCommand(sql, objcn)

                ' Positional binding means these calls must follow the VALUES order: idrisorsa
                ' first, then dsrisorsa.
                aggiungi_parametro(objcom, "@idrisorsa", OleDbType.Integer, obj.idrisorsa)
                ' Appending "" turns a Nothing description into an empty string, so the column
                ' receives '' rather than a missing value.
                aggiungi_parametro(objcom, "@dsrisorsa", OleDbType.VarChar, obj.descrizionerisorsa & "")

                If Not IsNothing(objTr) Then
                    objcom.Transaction = objTr
                End If
                Dim numerorecord As Integer = objcom.ExecuteNonQuery
                objcom = Nothing
                ' Any count other than 1 leaves the result False. An insert the database rejects
                ' raises an exception and goes to the Catch instead.
                If numerorecord = 1 Then
                    objreturn = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            objreturn = False
            MsgBox(ex.Message & " - " & "inserimento_record_tabella_risorsa", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return objreturn
    End Function
    ''' <summary>
    ''' Rewrites dsrisorsa for the row whose idrisorsa matches obj. When no row has that id the
    ''' affected count is 0, and the method returns False without any message.
    ''' </summary>
    Public Function aggiornamento_record_tabella_risorsa(obj As model_risorsa) As Boolean
        Dim objreturn As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim sql As String = "UPDATE risorsa SET dsrisorsa=@dsrisorsa WHERE idrisorsa=@idrisorsa"
                Dim objcom As New OleDbCommand(sql, objcn)
                ' The SET value is added before the WHERE value to match the placeholder order.
                ' Swapping them would bind the id to dsrisorsa and the description to the
                ' idrisorsa test.
                aggiungi_parametro(objcom, "@dsrisorsa", OleDbType.VarChar, obj.descrizionerisorsa & "")

                aggiungi_parametro(objcom, "@idrisorsa", OleDbType.Integer, obj.idrisorsa)

                If Not IsNothing(objTr) Then
                    objcom.Transaction = objTr
                End If
                Dim numerorecord As Integer = objcom.ExecuteNonQuery
                objcom = Nothing
                If numerorecord = 1 Then
                    objreturn = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            objreturn = False
            MsgBox(ex.Message & " - " & "aggiornamento_record_tabella_risorsa", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return objreturn
    End Function
    ''' <summary>
    ''' Deletes the risorsa row with obj.idrisorsa and returns True only when exactly one row is
    ''' removed. A missing id gives False with no message.
    ''' </summary>
    Public Function elimina_record_tabella_risorsa(obj As model_risorsa) As Boolean
        Dim objreturn As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim sql As String = "DELETE FROM risorsa  WHERE idrisorsa=@idrisorsa"
                Dim objcom As New OleDbCommand(sql, objcn)
                aggiungi_parametro(objcom, "@idrisorsa", OleDbType.Integer, obj.idrisorsa)

                If Not IsNothing(objTr) Then
                    objcom.Transaction = objTr
                End If
                Dim numerorecord As Integer = objcom.ExecuteNonQuery
                objcom = Nothing
                If numerorecord = 1 Then
                    objreturn = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            objreturn = False
            MsgBox(ex.Message & " - " & "elimina_record_tabella_risorsa", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return objreturn
    End Function

    ''' <summary>
    ''' Lists every risorsa row in whatever order the database returns, since the query has no ORDER
    ''' BY. The result is an empty list for an empty table, and Nothing on a closed connection or a
    ''' failed read.
    ''' </summary>
    Public Function elenco_record_tabella_risorsa() As List(Of model_risorsa)
        Dim objreturn As List(Of model_risorsa) = Nothing
        Try

            If objcn.State = ConnectionState.Open Then
                Dim sql As String
                sql = "SELECT idrisorsa,dsrisorsa FROM risorsa "
                Dim objcommand As New OleDbCommand
                objcommand.CommandText = sql
                If Not IsNothing(objTr) Then
                    objcommand.Transaction = objTr
                End If
                objcommand.Connection = objcn
                Dim objdatareader As OleDbDataReader = objcommand.ExecuteReader
                objcommand = Nothing
                Dim lista_record As New List(Of model_risorsa)
                If objdatareader.HasRows Then
                    Do While objdatareader.Read
                        Dim objrecord As New model_risorsa
                        With objrecord
                            .idrisorsa = objdatareader("idrisorsa")
                            .descrizionerisorsa = objdatareader("dsrisorsa").ToString
                        End With
                        lista_record.Add(objrecord)
                        objrecord = Nothing
                    Loop
                End If
                objdatareader.Close()
                objdatareader = Nothing
                objreturn = lista_record
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - " & "elenco_record_tabella_risorsa", MsgBoxStyle.Critical, "DrateZo")
            objreturn = Nothing
        End Try
        Return objreturn
    End Function
    ''' <summary>
    ''' Fetches one risorsa by obj.idrisorsa and reads only the first matching row. It returns
    ''' Nothing when no row matches, when the connection is closed, or when obj is Nothing.
    ''' </summary>
    Public Function dettagli_record_tabella_risorsa(obj As model_risorsa) As model_risorsa
        Dim objreturn As model_risorsa = Nothing
        Try

            If objcn.State = ConnectionState.Open Then
                Dim sql As String
                sql = "SELECT idrisorsa,dsrisorsa FROM risorsa  WHERE idrisorsa=@idrisorsa"
                Dim objcom As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objcom, "@idrisorsa", OleDbType.Integer, obj.idrisorsa)

                objcom.Connection = objcn
                If Not IsNothing(objTr) Then
                    objcom.Transaction = objTr
                End If

                Dim objdatareader As OleDbDataReader = objcom.ExecuteReader
                objcom = Nothing
                If objdatareader.HasRows Then
                    objdatareader.Read()
                    Dim objrecord As New model_risorsa
                    With objrecord
                        .idrisorsa = objdatareader("idrisorsa")
                        .descrizionerisorsa = objdatareader("dsrisorsa").ToString
                    End With
                    objreturn = objrecord
                    objrecord = Nothing
                End If
                objdatareader.Close()
                objdatareader = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - " & "dettagli_record_tabella_risorsa", MsgBoxStyle.Critical, "DrateZo")
            objreturn = Nothing
        End Try
        Return objreturn
    End Function
#End Region




    ''' <summary>
    ''' Inserts one registro_movimenti row holding a description, a unit string and five flags. It
    ''' uses the same guards as the risorsa insert: the -1 id check, verifica_indice on id_registro,
    ''' and True only for one affected row.
    ''' </summary>
    Public Function inserimento_record_tabella_registro(obj As model_registro) As Boolean
        Dim objreturn As Boolean = False
        Try
            If obj.id_registro = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then

                If verifica_indice("registro_movimenti", "id_registro", "", obj.id_registro, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If
                ' There are eight placeholders here and eight aggiungi_parametro calls below in
                ' the same order. A new column needs its parameter added at the matching position.
                Dim sql As String = "INSERT INTO registro_movimenti (id_registro,descrizione_registro,usoum,rec,conf,olive,sansa,predr) VALUES (@id_registro,@descrizione_registro,@usoum,@rec,@conf,@olive,@sansa,@predr)"
                Dim objcom As New OleDbCommand(sql, objcn)

                ' As with every insert in this class, the id is taken from obj as given and is not
                ' generated here.
                aggiungi_parametro(objcom, "@id_registro", OleDbType.Integer, obj.id_registro)
                aggiungi_parametro(objcom, "@descrizione_registro", OleDbType.VarChar, obj.descrizione & "")
                aggiungi_parametro(objcom, "@usoum", OleDbType.VarChar, obj.um & "")
                ' The flags are sent as OleDbType.Boolean: rec comes from recipienti, conf from
                ' lotto_confezionamento, olive and sansa from their own fields, and predr from
                ' predefinito. Setting predr on this row does not change predr on any other row.
                aggiungi_parametro(objcom, "@rec", OleDbType.Boolean, obj.recipienti)
                aggiungi_parametro(objcom, "@conf", OleDbType.Boolean, obj.lotto_confezionamento)
                aggiungi_parametro(objcom, "@olive", OleDbType.Boolean, obj.olive)
                aggiungi_parametro(objcom, "@sansa", OleDbType.Boolean, obj.sansa)
                aggiungi_parametro(objcom, "@predr", OleDbType.Boolean, obj.predefinito)

                If Not IsNothing(objTr) Then
                    objcom.Transaction = objTr
                End If
                Dim numerorecord As Integer = objcom.ExecuteNonQuery
                objcom = Nothing
                If numerorecord = 1 Then
                    objreturn = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            objreturn = False
            MsgBox(ex.Message & " - " & "inserimento_record_tabella_registro", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return objreturn
    End Function
    ''' <summary>
    ''' Rewrites every column except id_registro for the row whose id matches obj. It returns False
    ''' when no row has that id.
    ''' </summary>
    Public Function aggiornamento_record_tabella_registro(obj As model_registro) As Boolean
        Dim objreturn As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim sql As String = "UPDATE registro_movimenti SET descrizione_registro=@descrizione_registro,usoum=@usoum,rec=@rec,conf=@conf,olive=@olive,sansa=@sansa,predr=@predr WHERE id_registro=@id_registro"
                Dim objcom As New OleDbCommand(sql, objcn)
                aggiungi_parametro(objcom, "@descrizione_registro", OleDbType.VarChar, obj.descrizione & "")
                aggiungi_parametro(objcom, "@usoum", OleDbType.VarChar, obj.um & "")
                aggiungi_parametro(objcom, "@rec", OleDbType.Boolean, obj.recipienti)
                aggiungi_parametro(objcom, "@conf", OleDbType.Boolean, obj.lotto_confezionamento)
                aggiungi_parametro(objcom, "@olive", OleDbType.Boolean, obj.olive)
                aggiungi_parametro(objcom, "@sansa", OleDbType.Boolean, obj.sansa)
                aggiungi_parametro(objcom, "@predr", OleDbType.Boolean, obj.predefinito)
                ' The key parameter goes last because @id_registro is the last placeholder, in the
                ' WHERE clause. The seven SET values must come before it, in the SET order.
                aggiungi_parametro(objcom, "@id_registro", OleDbType.Integer, obj.id_registro)

                If Not IsNothing(objTr) Then
                    objcom.Transaction = objTr
                End If
                Dim numerorecord As Integer = objcom.ExecuteNonQuery
                objcom = Nothing
                If numerorecord = 1 Then
                    objreturn = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            objreturn = False
            MsgBox(ex.Message & " - " & "aggiornamento_record_tabella_registro", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return objreturn
    End Function
    ''' <summary>
    ''' Deletes the registro_movimenti row with obj.id_registro and returns True only when exactly
    ''' one row is removed.
    ''' </summary>
    Public Function elimina_record_tabella_registro(obj As model_registro) As Boolean
        Dim objreturn As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim sql As String = "DELETE FROM registro_movimenti  WHERE id_registro=@id_registro"
                Dim objcom As New OleDbCommand(sql, objcn)
                aggiungi_parametro(objcom, "@id_registro", OleDbType.Integer, obj.id_registro)

                If Not IsNothing(objTr) Then
                    objcom.Transaction = objTr
                End If
                Dim numerorecord As Integer = objcom.ExecuteNonQuery
                objcom = Nothing
                If numerorecord = 1 Then
                    objreturn = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            objreturn = False
            MsgBox(ex.Message & " - " & "elimina_record_tabella_registro", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return objreturn
    End Function

    ''' <summary>
    ''' Lists every registro_movimenti row with no ORDER BY. The five flag columns are assigned
    ''' straight from the reader, so a DBNull in any of them throws and the method returns Nothing.
    ''' </summary>
    Public Function elenco_record_tabella_registro() As List(Of model_registro)
        Dim objreturn As List(Of model_registro) = Nothing
        Try

            If objcn.State = ConnectionState.Open Then
                Dim sql As String
                sql = "SELECT id_registro,descrizione_registro,usoum,rec,conf,olive,sansa,predr FROM registro_movimenti "
                Dim objcommand As New OleDbCommand
                objcommand.CommandText = sql
                If Not IsNothing(objTr) Then
                    objcommand.Transaction = objTr
                End If
                objcommand.Connection = objcn
                Dim objdatareader As OleDbDataReader = objcommand.ExecuteReader
                objcommand = Nothing
                Dim lista_record As New List(Of model_registro)
                If objdatareader.HasRows Then
                    Do While objdatareader.Read
                        Dim objrecord As New model_registro
                        With objrecord
                            .id_registro = objdatareader("id_registro")
                            .descrizione = objdatareader("descrizione_registro").ToString
                            .um = objdatareader("usoum").ToString
                            .recipienti = objdatareader("rec")
                            .lotto_confezionamento = objdatareader("conf")
                            .olive = objdatareader("olive")
                            .sansa = objdatareader("sansa")
                            .predefinito = objdatareader("predr")
                        End With
                        lista_record.Add(objrecord)
                        objrecord = Nothing
                    Loop
                End If
                objdatareader.Close()
                objdatareader = Nothing
                objreturn = lista_record
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - " & "elenco_record_tabella_registro", MsgBoxStyle.Critical, "DrateZo")
            objreturn = Nothing
        End Try
        Return objreturn
    End Function
    ''' <summary>
    ''' Loads one registro_movimenti row by obj.id_registro and keeps only the first match. It
    ''' returns Nothing when no row matches, on a closed connection, or on any error.
    ''' </summary>
    Public Function dettagli_record_tabella_registro(obj As model_registro) As model_registro
        Dim objreturn As model_registro = Nothing
        Try

            If objcn.State = ConnectionState.Open Then
                Dim sql As String
                sql = "SELECT id_registro,descrizione_registro,usoum,rec,conf,olive,sansa,predr FROM registro_movimenti  WHERE id_registro=@id_registro"
                Dim objcom As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objcom, "@id_registro", OleDbType.Integer, obj.id_registro)

                objcom.Connection = objcn
                If Not IsNothing(objTr) Then
                    objcom.Transaction = objTr
                End If

                Dim objdatareader As OleDbDataReader = objcom.ExecuteReader
                objcom = Nothing
                If objdatareader.HasRows Then
                    objdatareader.Read()
                    Dim objrecord As New model_registro
                    With objrecord
                        .id_registro = objdatareader("id_registro")
                        .descrizione = objdatareader("descrizione_registro").ToString
                        .um = objdatareader("usoum").ToString
                        .recipienti = objdatareader("rec")
                        .lotto_confezionamento = objdatareader("conf")
                        .olive = objdatareader("olive")
                        .sansa = objdatareader("sansa")
                        .predefinito = objdatareader("predr")
                    End With
                    objreturn = objrecord
                    objrecord = Nothing
                End If
                objdatareader.Close()
                objdatareader = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - " & "dettagli_record_tabella_registro", MsgBoxStyle.Critical, "DrateZo")
            objreturn = Nothing
        End Try
        Return objreturn
    End Function
    ''' <summary>
    ''' Returns a registro_movimenti row whose predr is True. Unlike the other detail methods, it
    ''' returns a new model_registro when no row is flagged. Callers therefore get Nothing only on a
    ''' closed connection or an error.
    ''' </summary>
    Public Function dettagli_record_tabella_registro_predefinito() As model_registro
        Dim objreturn As model_registro = Nothing
        Try

            If objcn.State = ConnectionState.Open Then
                Dim sql As String
                ' The query has no ORDER BY, so when several rows have predr True, the database
                ' decides which one is read first and returned.
                sql = "SELECT id_registro,descrizione_registro,usoum,rec,conf,olive,sansa,predr FROM registro_movimenti  WHERE predr=@predr"
                Dim objcom As New OleDbCommand(sql, objcn)

                ' The True flag is bound as a Boolean parameter rather than written into the SQL
                ' text.
                aggiungi_parametro(objcom, "@predr", OleDbType.Boolean, True)

                objcom.Connection = objcn
                If Not IsNothing(objTr) Then
                    objcom.Transaction = objTr
                End If

                Dim objdatareader As OleDbDataReader = objcom.ExecuteReader
                objcom = Nothing
                If objdatareader.HasRows Then
                    objdatareader.Read()
                    Dim objrecord As New model_registro
                    With objrecord
                        .id_registro = objdatareader("id_registro")
                        .descrizione = objdatareader("descrizione_registro").ToString
                        .um = objdatareader("usoum").ToString
                        .recipienti = objdatareader("rec")
                        .lotto_confezionamento = objdatareader("conf")
                        .olive = objdatareader("olive")
                        .sansa = objdatareader("sansa")
                        .predefinito = objdatareader("predr")
                    End With
                    objreturn = objrecord
                    objrecord = Nothing
                Else
                    ' With no flagged row, the result is a new model_registro holding its default
                    ' field values, so callers need not test for Nothing in this case.
                    Dim objnuovo As New model_registro
                    objreturn = objnuovo
                    objnuovo = Nothing
                End If
                objdatareader.Close()
                objdatareader = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - " & "dettagli_record_tabella_registro_predefinito", MsgBoxStyle.Critical, "DrateZo")
            objreturn = Nothing
        End Try
        Return objreturn
    End Function
    ''' <summary>
    ''' Adds one categorie_sian row under the same -1 and verifica_indice guards as the other
    ''' inserts. id_categoria is stored in column id, descrizione_categoria in descrizione, and
    ''' id_sian in idsian.
    ''' </summary>
    Public Function inserimento_record_tabella_categorie(obj As model_categorie) As Boolean
        Dim objreturn As Boolean = False
        Try
            If obj.id_categoria = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then

                ' The key column checked here is named id, so the column argument differs from the
                ' model field name id_categoria.
                If verifica_indice("categorie_sian", "id", "", obj.id_categoria, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If
                Dim sql As String = "INSERT INTO categorie_sian (id,descrizione,idsian) VALUES (@id,@descrizione,@idsian)"
                Dim objcom As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objcom, "@id", OleDbType.Integer, obj.id_categoria)
                aggiungi_parametro(objcom, "@descrizione", OleDbType.VarChar, obj.descrizione_categoria & "")
                ' id_sian is sent as an Integer exactly as it is. Only the text value gets the ""
                ' append that turns Nothing into an empty string.
                aggiungi_parametro(objcom, "@idsian", OleDbType.Integer, obj.id_sian)

                If Not IsNothing(objTr) Then
                    objcom.Transaction = objTr
                End If
                Dim numerorecord As Integer = objcom.ExecuteNonQuery
                objcom = Nothing
                ' True only when exactly one row was inserted. Any other count, or an exception,
                ' leaves False.
                If numerorecord = 1 Then
                    objreturn = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            objreturn = False
            MsgBox(ex.Message & " - " & "inserimento_record_tabella_categorie", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return objreturn
    End Function

End Class
