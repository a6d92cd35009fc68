' Reads and writes three small lookup tables (pallet types in pedane, warehouses in magazzini, and
' vintages in annata) through OleDb, returning model objects and success flags to the caller.
' Every method works on the shared connection objcn and, when objTr is set, runs inside that same
' transaction, so a caller can group several of these calls and commit or roll back together. The
' caller must open objcn before calling; a closed connection only shows a message and returns
' False or Nothing. Errors are never rethrown: each method catches its exception, shows it in a
' MsgBox and returns False or Nothing.
Imports System.Data.OleDb

Partial Public Class manager_bancadati
    Inherits Database

#Region "manager_tabella_tipopedane"
    ''' <summary>
    ''' Inserts one pedane row from obj and returns True only when exactly one row was written. The
    ''' id must be assigned before the call, because it is stored as given and is not generated
    ''' here.
    ''' </summary>
    Public Function inserimento_record_tabella_tipopedane(ByVal obj As model_tipopedane) As Boolean
        Dim result As Boolean = False
        Try
            ' An id of -1 is refused before the database is touched, with the counter error
            ' message.
            If obj.id = -1 Then
                function_dll.msg_Errore_contatore()
                ' In a Boolean function Return Nothing yields False, so the caller sees an
                ' ordinary failure.
                Return Nothing
            End If
            ' A connection that is not open skips all work and falls through to the connection
            ' error message, leaving result False.
            If objcn.State = ConnectionState.Open Then

                ' verifica_indice is checked against pedane.id_pedane for obj.id, with the current
                ' transaction. A False answer shows the index error and aborts before the INSERT
                ' runs.
                If verifica_indice("pedane", "id_pedane", "", obj.id, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Return Nothing
                End If

                ' OleDb binds these placeholders by position rather than by name, so the
                ' parameters below are added in the same order as the column list.
                Dim sql As String = "INSERT INTO pedane (id_pedane,ds_pedane,pred_pedane) VALUES (@id_pedane,@ds_pedane,@pred_pedane)"
                ' Creo il comando
                Dim objCmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objCmd, "@id_pedane", OleDbType.Integer, obj.id)
                ' Concatenating with "" turns a Nothing description into an empty string, so the
                ' value passed on is always a string.
                aggiungi_parametro(objCmd, "@ds_pedane", OleDbType.VarChar, obj.descrizione & "")
                aggiungi_parametro(objCmd, "@pred_pedane", OleDbType.Boolean, obj.predefinito)

                ' Enlisting the command in objTr is needed whenever a transaction is open on
                ' objcn, otherwise the provider rejects a command run outside it.
                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                ' ExecuteNonQuery returns the affected row count; only a count of exactly 1 is
                ' treated as success.
                Dim num_righe As Integer = objCmd.ExecuteNonQuery()
                objCmd = Nothing
                If num_righe = 1 Then result = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' Any provider error, for example a duplicate key rejected by the database, ends here
            ' and returns False after the message box. The method name appended to the text shows
            ' which call failed.
            result = False
            MsgBox(ex.Message & " - inserimento_record_tabella_tipopedane", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Overwrites the description and default flag of the pedane row whose id_pedane equals obj.id.
    ''' The id itself is never changed.
    ''' </summary>
    Public Function aggiornamento_record_tabella_tipopedane(ByVal obj As model_tipopedane) As Boolean
        Dim result As Boolean = False
        Try
            ' Ricerco e Restituisco il record solo se la connessione e aperta
            If objcn.State = ConnectionState.Open Then

                Dim sql As String = "UPDATE pedane SET ds_pedane=@ds_pedane,pred_pedane=@pred_pedane WHERE id_pedane=@id_pedane"
                ' Creo il comando
                Dim objCmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objCmd, "@ds_pedane", OleDbType.VarChar, obj.descrizione & "")
                aggiungi_parametro(objCmd, "@pred_pedane", OleDbType.Boolean, obj.predefinito)
                ' The id is added last because it matches the last placeholder, in the WHERE
                ' clause. Moving it would bind values to the wrong placeholders.
                aggiungi_parametro(objCmd, "@id_pedane", OleDbType.Integer, obj.id)

                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                Dim num_righe As Integer = objCmd.ExecuteNonQuery()
                objCmd = Nothing
                ' An id with no matching row updates 0 rows and returns False. For example,
                ' updating id 7 when only ids 1 to 5 exist gives num_righe 0, so the result is
                ' False.
                If num_righe = 1 Then result = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            result = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_tipopedane", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Deletes the pedane row with obj.id. Only the id is read from obj, so a model holding just
    ''' the key is enough.
    ''' </summary>
    Public Function elimina_record_tabella_tipopedane(ByVal obj As model_tipopedane) As Boolean
        Dim result As Boolean = False
        Try
            ' Ricerco e Restituisco il record solo se la connessione e aperta
            If objcn.State = ConnectionState.Open Then

                Dim sql As String = "DELETE FROM pedane  WHERE id_pedane=@id_pedane"
                ' Creo il comando
                Dim objCmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objCmd, "@id_pedane", OleDbType.Integer, obj.id)

                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                Dim num_righe As Integer = objCmd.ExecuteNonQuery()
                objCmd = Nothing
                ' Deleting an id that is already gone affects 0 rows and returns False, so the
                ' caller can tell a missing row from a removed one.
                If num_righe = 1 Then result = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            result = False
            MsgBox(ex.Message & " - elimina_record_tabella_tipopedane", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Returns every pedane row as a new list. An empty table gives an empty list, while Nothing
    ''' means the connection was closed or an error occurred.
    ''' </summary>
    Public Function elenco_record_tabella_tipopedane() As List(Of model_tipopedane)
        Dim result As List(Of model_tipopedane) = Nothing
        Try
            ' Ricerco e Restituisco il record solo se la connessione e aperta
            If objcn.State = ConnectionState.Open Then

                ' There is no ORDER BY, so the list follows whatever order the provider returns.
                Dim sql As String = "SELECT id_pedane,ds_pedane,pred_pedane FROM pedane "
                ' Creo il comando
                Dim objCmd As New OleDbCommand()
                ' This command is built without arguments, so the text, transaction and connection
                ' are each set explicitly before ExecuteReader.
                objCmd.CommandText = sql
                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                objCmd.Connection = objcn
                Dim rs As OleDbDataReader
                rs = objCmd.ExecuteReader
                ' Clearing the command variable does not close the reader, which stays open and is
                ' read below.
                objCmd = Nothing

                Dim list As New List(Of model_tipopedane)
                If rs.HasRows Then
                    Do While rs.Read()
                        Dim n_obj As New model_tipopedane
                        With n_obj
                            ' A DBNull id or flag cannot be converted and throws, which sends the
                            ' whole call to the Catch and returns Nothing instead of a partial
                            ' list.
                            .id = rs("id_pedane")
                            ' ToString maps a DBNull description to an empty string, so a null
                            ' ds_pedane never fails the load.
                            .descrizione = rs("ds_pedane").ToString
                            .predefinito = rs("pred_pedane")
                        End With
                        list.Add(n_obj)
                        n_obj = Nothing
                    Loop
                End If
                ' The reader is closed before returning because objcn is shared; an open reader
                ' would block the next command on it.
                rs.Close()
                rs = Nothing
                result = list
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_tipopedane", MsgBoxStyle.Critical, "DrateZo")
            result = Nothing
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Looks up one pedane row by obj.id and returns a new model, or Nothing when no row matches.
    ''' </summary>
    Public Function dettagli_record_tabella_tipopedane(ByVal obj As model_tipopedane) As model_tipopedane
        Dim result As model_tipopedane = Nothing
        Try
            ' Ricerco e Restituisco il record solo se la connessione e aperta
            If objcn.State = ConnectionState.Open Then
                Dim sql As String = "SELECT id_pedane,ds_pedane,pred_pedane FROM pedane  WHERE id_pedane=@id_pedane"
                ' Creo il comando
                Dim objCmd As New OleDbCommand(sql, objcn)
                ' Imposto i parametri del comando
                aggiungi_parametro(objCmd, "@id_pedane", OleDbType.Integer, obj.id)

                objCmd.Connection = objcn
                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                Dim rs As OleDbDataReader
                rs = objCmd.ExecuteReader
                objCmd = Nothing
                ' Only the first row is read. If no row matches, result stays Nothing and the
                ' reader is still closed below.
                If rs.HasRows Then
                    'Carico la prima riga del DBReader
                    rs.Read()
                    ' Creo un model
                    Dim n_obj As New model_tipopedane
                    With n_obj
                        .id = rs("id_pedane")
                        .descrizione = rs("ds_pedane").ToString
                        .predefinito = rs("pred_pedane")
                    End With
                    result = n_obj
                    n_obj = Nothing
                End If
                rs.Close()
                rs = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_tipopedane", MsgBoxStyle.Critical, "DrateZo")
            result = Nothing
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Returns the pedane row whose pred_pedane flag is True. Only that flag is used for the
    ''' search; obj plays no part in it.
    ''' </summary>
    Public Function dettagli_record_tabella_tipopedane_predefinito(ByVal obj As model_tipopedane) As model_tipopedane
        Dim result As model_tipopedane = Nothing
        Try
            ' Ricerco e Restituisco il record solo se la connessione e aperta
            If objcn.State = ConnectionState.Open Then
                ' Nothing in this file clears pred_pedane on other rows, so several rows may be
                ' flagged. In that case the first one the provider returns is used.
                Dim sql As String = "SELECT id_pedane,ds_pedane,pred_pedane FROM pedane  WHERE pred_pedane=@pred_pedane"
                ' Creo il comando
                Dim objCmd As New OleDbCommand(sql, objcn)
                ' Imposto i parametri del comando
                aggiungi_parametro(objCmd, "@pred_pedane", OleDbType.Boolean, True)

                objCmd.Connection = objcn
                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                Dim rs As OleDbDataReader
                rs = objCmd.ExecuteReader
                objCmd = Nothing
                If rs.HasRows Then
                    'Carico la prima riga del DBReader
                    rs.Read()
                    ' Creo un model
                    Dim n_obj As New model_tipopedane
                    With n_obj
                        .id = rs("id_pedane")
                        .descrizione = rs("ds_pedane").ToString
                        .predefinito = rs("pred_pedane")
                    End With
                    result = n_obj
                    n_obj = Nothing
                Else
                    ' With no default row, an empty model is returned instead of Nothing. Nothing
                    ' then means only a closed connection or an error, so callers must inspect the
                    ' model's fields to detect "no default".
                    Dim n_obj As New model_tipopedane
                    result = n_obj
                    n_obj = Nothing
                End If
                rs.Close()
                rs = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_tipopedane_predefinito", MsgBoxStyle.Critical, "DrateZo")
            result = Nothing
        End Try
        Return result
    End Function

#End Region

#Region "tabella magazzino"
    ''' <summary>
    ''' Inserts one magazzini row. It follows the same checks as the pedane insert: an id of -1 is
    ''' refused, verifica_indice is consulted, and the result is True only for one affected row.
    ''' </summary>
    Public Function inserimento_record_tabella_magazzino(ByVal obj As model_magazzini) As Boolean
        Dim result As Boolean = False
        Try
            If obj.id_magazzino = -1 Then
                function_dll.msg_Errore_contatore()
                Return Nothing
            End If
            If objcn.State = ConnectionState.Open Then

                ' The index check here runs on the magazzini table and the id_magazzino column,
                ' using obj.id_magazzino.
                If verifica_indice("magazzini", "id_magazzino", "", obj.id_magazzino, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Return Nothing
                End If

                ' The five placeholders are bound positionally: id, name, idsian, pred and
                ' disattiva. The aggiungi_parametro calls below follow that exact order.
                Dim sql As String = "INSERT INTO magazzini (id_magazzino,descrizione_magazzino,idsian,pred,disattiva) VALUES (@id_magazzino,@descrizione_magazzino,@idsian,@pred,@disattiva)"
                ' Creo il comando
                Dim objCmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objCmd, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)
                aggiungi_parametro(objCmd, "@descrizione_magazzino", OleDbType.VarChar, obj.denominazione & "")
                ' id_sian is stored as text, and a Nothing value becomes an empty string through
                ' the concatenation.
                aggiungi_parametro(objCmd, "@idsian", OleDbType.VarChar, obj.id_sian & "")
                aggiungi_parametro(objCmd, "@pred", OleDbType.Boolean, obj.predefinito)
                aggiungi_parametro(objCmd, "@disattiva", OleDbType.Boolean, obj.disattiva)

                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                Dim num_righe As Integer = objCmd.ExecuteNonQuery()
                objCmd = Nothing
                If num_righe = 1 Then result = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            result = False
            MsgBox(ex.Message & " - inserimento_record_tabella_magazzino", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Rewrites every non-key column of the magazzini row identified by obj.id_magazzino. A field
    ''' left unset in obj overwrites the stored value too.
    ''' </summary>
    Public Function aggiornamento_record_tabella_magazzino(ByVal obj As model_magazzini) As Boolean
        Dim result As Boolean = False
        Try
            ' Ricerco e Restituisco il record solo se la connessione e aperta
            If objcn.State = ConnectionState.Open Then

                Dim sql As String = "UPDATE magazzini SET descrizione_magazzino=@descrizione_magazzino,idsian=@idsian,pred=@pred,disattiva=@disattiva WHERE id_magazzino=@id_magazzino"
                ' Creo il comando
                Dim objCmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objCmd, "@descrizione_magazzino", OleDbType.VarChar, obj.denominazione & "")
                aggiungi_parametro(objCmd, "@idsian", OleDbType.VarChar, obj.id_sian & "")
                aggiungi_parametro(objCmd, "@pred", OleDbType.Boolean, obj.predefinito)
                aggiungi_parametro(objCmd, "@disattiva", OleDbType.Boolean, obj.disattiva)


                ' The key is added after the four SET values because its placeholder comes last,
                ' in the WHERE clause.
                aggiungi_parametro(objCmd, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)

                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                Dim num_righe As Integer = objCmd.ExecuteNonQuery()
                objCmd = Nothing
                If num_righe = 1 Then result = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            result = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_magazzino", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Deletes the magazzini row with obj.id_magazzino. It returns False when no row had that id.
    ''' </summary>
    Public Function elimina_record_tabella_magazzino(ByVal obj As model_magazzini) As Boolean
        Dim result As Boolean = False
        Try
            ' Ricerco e Restituisco il record solo se la connessione e aperta
            If objcn.State = ConnectionState.Open Then

                Dim sql As String = "DELETE FROM magazzini  WHERE id_magazzino=@id_magazzino"
                ' Creo il comando
                Dim objCmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objCmd, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)

                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                Dim num_righe As Integer = objCmd.ExecuteNonQuery()
                objCmd = Nothing
                If num_righe = 1 Then result = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            result = False
            MsgBox(ex.Message & " - elimina_record_tabella_magazzino", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Loads all warehouses, including those with disattiva True; no filter is applied. An empty
    ''' table gives an empty list, and Nothing signals a closed connection or an error.
    ''' </summary>
    Public Function elenco_record_tabella_magazzino() As List(Of model_magazzini)
        Dim result As List(Of model_magazzini) = Nothing
        Try
            ' Ricerco e Restituisco il record solo se la connessione e aperta
            If objcn.State = ConnectionState.Open Then

                Dim sql As String = "SELECT id_magazzino,descrizione_magazzino,idsian,pred,disattiva FROM magazzini "
                ' Creo il comando
                Dim objCmd As New OleDbCommand()
                objCmd.CommandText = sql
                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                objCmd.Connection = objcn
                Dim rs As OleDbDataReader
                rs = objCmd.ExecuteReader
                objCmd = Nothing

                Dim list As New List(Of model_magazzini)
                If rs.HasRows Then
                    Do While rs.Read()
                        Dim n_obj As New model_magazzini
                        With n_obj
                            .id_magazzino = rs("id_magazzino")
                            .denominazione = rs("descrizione_magazzino").ToString
                            ' idsian goes through ToString, so DBNull becomes an empty string.
                            ' pred and disattiva are assigned directly, so DBNull there throws and
                            ' the list comes back as Nothing.
                            .id_sian = rs("idsian").ToString
                            .predefinito = rs("pred")
                            .disattiva = rs("disattiva")
                        End With
                        list.Add(n_obj)
                        n_obj = Nothing
                    Loop
                End If
                rs.Close()
                rs = Nothing
                ' The list is assigned only after the reader has been closed, so a failure
                ' mid-read never hands back a half-filled list.
                result = list
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_magazzino", MsgBoxStyle.Critical, "DrateZo")
            result = Nothing
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Returns the magazzini row matching obj.id_magazzino, or Nothing when it does not exist. Only
    ''' the first row is read.
    ''' </summary>
    Public Function dettagli_record_tabella_magazzino(ByVal obj As model_magazzini) As model_magazzini
        Dim result As model_magazzini = Nothing
        Try
            ' Ricerco e Restituisco il record solo se la connessione e aperta
            If objcn.State = ConnectionState.Open Then
                Dim sql As String = "SELECT id_magazzino,descrizione_magazzino,idsian,pred,disattiva FROM magazzini  WHERE id_magazzino=@id_magazzino"
                ' Creo il comando
                Dim objCmd As New OleDbCommand(sql, objcn)
                ' Imposto i parametri del comando
                aggiungi_parametro(objCmd, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)

                objCmd.Connection = objcn
                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                Dim rs As OleDbDataReader
                rs = objCmd.ExecuteReader
                objCmd = Nothing
                If rs.HasRows Then
                    'Carico la prima riga del DBReader
                    rs.Read()
                    ' Creo un model
                    Dim n_obj As New model_magazzini
                    With n_obj
                        .id_magazzino = rs("id_magazzino")
                        .denominazione = rs("descrizione_magazzino").ToString
                        .id_sian = rs("idsian").ToString
                        .predefinito = rs("pred")
                        .disattiva = rs("disattiva")
                    End With
                    result = n_obj
                    n_obj = Nothing
                End If
                rs.Close()
                rs = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_magazzino", MsgBoxStyle.Critical, "DrateZo")
            result = Nothing
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Returns the warehouse whose pred flag is True, searching on that flag alone and ignoring
    ''' disattiva, so a deactivated warehouse can still be returned.
    ''' </summary>
    Public Function dettagli_record_tabella_magazzino_predefinito() As model_magazzini
        Dim result As model_magazzini = Nothing
        Try
            ' Ricerco e Restituisco il record solo se la connessione e aperta
            If objcn.State = ConnectionState.Open Then
                Dim sql As String = "SELECT id_magazzino,descrizione_magazzino,idsian,pred,disattiva FROM magazzini  WHERE pred=@pred"
                ' Creo il comando
                Dim objCmd As New OleDbCommand(sql, objcn)
                ' Imposto i parametri del comando
                aggiungi_parametro(objCmd, "@pred", OleDbType.Boolean, True)

                objCmd.Connection = objcn
                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                Dim rs As OleDbDataReader
                rs = objCmd.ExecuteReader
                objCmd = Nothing
                ' When several warehouses carry pred True, only the first returned row is used.
                If rs.HasRows Then
                    'Carico la prima riga del DBReader
                    rs.Read()
                    ' Creo un model
                    Dim n_obj As New model_magazzini
                    With n_obj
                        .id_magazzino = rs("id_magazzino")
                        .denominazione = rs("descrizione_magazzino").ToString
                        .id_sian = rs("idsian").ToString
                        .predefinito = rs("pred")
                        .disattiva = rs("disattiva")
                    End With
                    result = n_obj
                    n_obj = Nothing
                Else
                    ' No default warehouse yields a fresh model_magazzini rather than Nothing. A
                    ' caller must check its fields, for example the id, to tell this case apart.
                    Dim n_obj As New model_magazzini
                    result = n_obj
                    n_obj = Nothing
                End If
                rs.Close()
                rs = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_magazzino_predefinito", MsgBoxStyle.Critical, "DrateZo")
            result = Nothing
        End Try
        Return result
    End Function
#End Region


#Region "manager_tabella_annata"
    ''' <summary>
    ''' Inserts one annata row holding the key and its text. It uses the same guards as the other
    ''' inserts: an id of -1 is refused and verifica_indice must pass.
    ''' </summary>
    Public Function inserimento_record_tabella_annata(ByVal obj As model_annate) As Boolean
        Dim result As Boolean = False
        Try
            If obj.id_annata = -1 Then
                function_dll.msg_Errore_contatore()
                Return Nothing
            End If
            If objcn.State = ConnectionState.Open Then

                If verifica_indice("annata", "id_annata", "", obj.id_annata, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Return Nothing
                End If

                ' The table and one of its columns are both named annata; the column list targets
                ' the column.
                Dim sql As String = "INSERT INTO annata (id_annata,annata) VALUES (@id_annata,@annata)"
                ' Creo il comando
                Dim objCmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objCmd, "@id_annata", OleDbType.Integer, obj.id_annata)
                ' Unlike the other tables, the description is not concatenated with "" here, so a
                ' Nothing value reaches aggiungi_parametro unchanged.
                aggiungi_parametro(objCmd, "@annata", OleDbType.VarChar, obj.descrizione_annata)

                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                Dim num_righe As Integer = objCmd.ExecuteNonQuery()
                objCmd = Nothing
                If num_righe = 1 Then result = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            result = False
            MsgBox(ex.Message & " - inserimento_record_tabella_annata", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Changes only the annata text of the row with obj.id_annata. It returns True when exactly one
    ''' row matched.
    ''' </summary>
    Public Function aggiornamento_record_tabella_annata(ByVal obj As model_annate) As Boolean
        Dim result As Boolean = False
        Try
            ' Ricerco e Restituisco il record solo se la connessione e aperta
            If objcn.State = ConnectionState.Open Then

                Dim sql As String = "UPDATE annata SET annata=@annata WHERE id_annata=@id_annata"
                ' Creo il comando
                Dim objCmd As New OleDbCommand(sql, objcn)

                ' The text comes first and the id second, matching the SET and WHERE placeholders
                ' in order.
                aggiungi_parametro(objCmd, "@annata", OleDbType.VarChar, obj.descrizione_annata)
                aggiungi_parametro(objCmd, "@id_annata", OleDbType.Integer, obj.id_annata)

                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                Dim num_righe As Integer = objCmd.ExecuteNonQuery()
                objCmd = Nothing
                If num_righe = 1 Then result = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            result = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_annata", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Deletes the annata row whose id_annata equals obj.id_annata.
    ''' </summary>
    Public Function elimina_record_tabella_annata(ByVal obj As model_annate) As Boolean
        Dim result As Boolean = False
        Try
            ' Ricerco e Restituisco il record solo se la connessione e aperta
            If objcn.State = ConnectionState.Open Then

                Dim sql As String = "DELETE FROM annata WHERE id_annata=@id_annata"
                ' Creo il comando
                Dim objCmd As New OleDbCommand(sql, objcn)

                aggiungi_parametro(objCmd, "@id_annata", OleDbType.Integer, obj.id_annata)

                If IsNothing(objTr) = False Then objCmd.Transaction = objTr
                Dim num_righe As Integer = objCmd.ExecuteNonQuery()
                objCmd = Nothing
                ' Zero affected rows, meaning the id was not found, returns False just as an error
                ' would. Only the message box tells the two cases apart.
                If num_righe = 1 Then result = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            result = False
            MsgBox(ex.Message & " - elimina_record_tabella_annata", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return result
    End Function
#End Region

End Class
