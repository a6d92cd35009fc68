' Reads and writes four lookup tables (unita_misura, cultivar, scalarino and aspetto) through the
' shared OleDb connection objcn, and puts each command in the transaction objTr whenever one is
' set. Every method follows the same path: check that objcn is open, build a parameterised
' command, bind values from a model object, execute it, and return either a Boolean or model
' objects built from a data reader. Write methods report success only when exactly one row is
' affected. Exceptions raised inside each Try are caught there. A closed connection shows the
' function_dll message and an exception shows a message box carrying the method name, so the
' caller only ever sees False or Nothing. If the caller wants several calls to share a
' transaction, objTr must be set before those calls are made.
Imports System.Data.OleDb

Partial Public Class manager_bancadati
    Inherits Database


#Region "unita_misura"
    'AGGIORNAMENTO
    Public Function aggiornamento_record_tabella_um(obj As model_um) As Boolean
        ' Updates the description and default flag of the unit whose id_um equals obj.id_um. The
        ' result is True only when the UPDATE touches exactly one row, so an id with no matching
        ' row gives 0 and therefore False, with no message shown.
        Dim flag_ins As Boolean = False
        Try
            ' Each method tests objcn.State before touching the database. When the connection is
            ' not open it shows the connection error and returns its initial value, which is False
            ' here.
            If objcn.State = ConnectionState.Open Then
                Dim SQL As String = "UPDATE unita_misura SET descrizione_um=@descrizione_um,pred=@pred WHERE id_um=@id_um"
                Dim objCmd As New OleDb.OleDbCommand(SQL, objcn)
                ' OleDb binds parameters by position, not by name, so these calls must follow the
                ' order of the placeholders in the SQL: description, flag, then id. Appending ""
                ' turns a Nothing description into an empty string, so the column receives text
                ' rather than a null.
                aggiungi_parametro(objCmd, "@descrizione_um", OleDbType.VarChar, obj.descrizione_um & "")
                ' Setting pred on this row leaves pred on other rows unchanged. Nothing in this
                ' class keeps a single default, which is why the default lookup below takes only
                ' the first match.
                aggiungi_parametro(objCmd, "@pred", OleDbType.Boolean, obj.predefinito)
                aggiungi_parametro(objCmd, "@id_um", OleDbType.Integer, obj.id_um)
                ' When objTr holds an open transaction, ADO.NET requires each command on that
                ' connection to carry it or the command refuses to run. The same line appears
                ' before every execute in this class.
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim ris_upd As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                If ris_upd = 1 Then
                    flag_ins = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            flag_ins = False
            ' The method name is appended to the exception text so the message box shows which
            ' operation failed. The exception goes no further, and the caller just gets False.
            MsgBox(ex.Message & " - aggiornamento_record_tabella_um", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag_ins
    End Function
    'CANCELLAZIONE
    Public Function elimina_record_tabella_um(obj As model_um) As Boolean
        ' Only obj.id_um is read from the argument. True means exactly one row was removed; an
        ' unknown id removes nothing and returns False.
        Dim flag_ins As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim SQL As String = "DELETE FROM unita_misura  WHERE id_um=@id_um"
                Dim objCmd As New OleDb.OleDbCommand(SQL, objcn)
                aggiungi_parametro(objCmd, "@id_um", OleDbType.Integer, obj.id_um)
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim ris_upd As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                If ris_upd = 1 Then
                    flag_ins = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            flag_ins = False
            MsgBox(ex.Message & " - elimina_record_tabella_um", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag_ins
    End Function
    'ELENCO
    Public Function elenco_record_tabella_um() As List(Of model_um)
        ' lista_um stays Nothing unless the query runs. This lets callers tell a failure or closed
        ' connection (Nothing) apart from a table with no rows (an empty list).
        Dim lista_um As List(Of model_um) = Nothing
        ' Declared outside the Try so the Catch can still reach the reader and close it if reading
        ' fails part way.
        Dim dataReader As OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                ' There is no ORDER BY, so rows arrive in whatever order the provider yields them.
                Dim SQL As String = "SELECT id_um,descrizione_um,pred FROM unita_misura "
                Dim objCmd As New OleDbCommand
                With objCmd
                    .CommandText = SQL
                    If Not IsNothing(objTr) Then .Transaction = objTr
                    .Connection = objcn
                End With
                dataReader = objCmd.ExecuteReader()
                objCmd = Nothing
                lista_um = New List(Of model_um)
                If dataReader.HasRows = True Then
                    Do While dataReader.Read()
                        Dim obj_um = New model_um()
                        With obj_um
                            ' CInt and CBool throw on a database null, so one such row sends
                            ' control to the Catch and the whole list becomes Nothing. ToString on
                            ' a null description yields an empty string instead of throwing.
                            .id_um = CInt(dataReader.Item("id_um"))
                            .descrizione_um = dataReader.Item("descrizione_um").ToString()
                            .predefinito = CBool(dataReader.Item("pred"))
                        End With
                        lista_um.Add(obj_um)
                        obj_um = Nothing
                    Loop
                End If
                dataReader.Close()
                dataReader = Nothing
                ' On success the method returns from inside the Try. The final Return is reached
                ' only after the connection error, where it gives Nothing, or after the Catch.
                Return lista_um
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' Closes a reader that a failure during the loop left open, so it does not stay active
            ' on the shared connection.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
            MsgBox(ex.Message & " - elenco_record_tabella_um", MsgBoxStyle.Critical, "DrateZo")
            lista_um = Nothing
        End Try
        Return lista_um
    End Function
    'DETTAGLI
    Public Function dettagli_record_tabella_um(obj As model_um) As model_um
        ' The result is Nothing when no row has this id, when the connection is closed, or when an
        ' error occurs.
        Dim obj_um As model_um = Nothing
        Dim dataReader As OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim SQL As String = "SELECT id_um,descrizione_um,pred FROM unita_misura  WHERE id_um=@id_um"
                Dim objCmd As New OleDbCommand(SQL, objcn)
                aggiungi_parametro(objCmd, "@id_um", OleDbType.Integer, obj.id_um)
                objCmd.Connection = objcn
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                dataReader = objCmd.ExecuteReader()
                objCmd = Nothing
                ' Only the first row is read. The match is on id_um equality, and any further rows
                ' are ignored.
                If dataReader.HasRows = True Then
                    dataReader.Read()
                    obj_um = New model_um()
                    With obj_um
                        .id_um = CInt(dataReader.Item("id_um"))
                        .descrizione_um = dataReader.Item("descrizione_um").ToString()
                        .predefinito = CBool(dataReader.Item("pred"))
                    End With
                End If
                dataReader.Close()
                dataReader = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_um", MsgBoxStyle.Critical, "DrateZo")
            obj_um = Nothing
        End Try
        Return obj_um
    End Function
    'DETTAGLIO PREDEFINITA
    Public Function dettagli_record_tabella_um_predefinito() As model_um
        ' Unlike dettagli_record_tabella_um, this returns a blank model_um rather than Nothing
        ' when no row has pred set. Nothing still comes back on a closed connection or an error.
        Dim obj_um As model_um = Nothing
        Dim dataReader As OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim SQL As String = "SELECT id_um,descrizione_um,pred FROM unita_misura  WHERE pred=@pred"
                Dim objCmd As New OleDbCommand(SQL, objcn)
                ' Filters on rows marked as default. If several rows have pred True, the first row
                ' the reader yields is the one returned.
                aggiungi_parametro(objCmd, "@pred", OleDbType.Boolean, True)
                objCmd.Connection = objcn
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                dataReader = objCmd.ExecuteReader()
                objCmd = Nothing
                If dataReader.HasRows = True Then
                    dataReader.Read()
                    obj_um = New model_um()
                    With obj_um
                        .id_um = CInt(dataReader.Item("id_um"))
                        .descrizione_um = dataReader.Item("descrizione_um").ToString()
                        .predefinito = CBool(dataReader.Item("pred"))
                    End With
                Else
                    ' The blank object keeps whatever values the model_um constructor gives it; no
                    ' field is read from the database on this path.
                    Dim obj_var = New model_um()
                    obj_um = obj_var
                    obj_var = Nothing

                End If
                dataReader.Close()
                dataReader = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_um_predefinito", MsgBoxStyle.Critical, "DrateZo")
            obj_um = Nothing
        End Try
        Return obj_um
    End Function
#End Region

#Region "tipologia"
    'INSERIMENTO
    Public Function inserimento_record_tabella_tipologia(obj As model_tipologia) As Boolean
        ' Writes a row into table cultivar from obj.id_cultivar and obj.descrizione_cultivar. The
        ' id is supplied by the caller, not generated by the database.
        Dim flag_ins As Boolean = False
        Try
            ' An id of -1 is rejected with the counter error before the connection is even
            ' checked. The early Return inside the Try skips the final Return.
            If obj.id_cultivar = -1 Then
                function_dll.msg_Errore_contatore()
                Return False
            End If
            If objcn.State = ConnectionState.Open Then
                ' The insert goes ahead only when verifica_indice returns True for this table,
                ' column and id. Otherwise the index error is shown and nothing is written.
                ' Passing objcn and objTr lets the check run on the same connection and
                ' transaction as the insert.
                If verifica_indice("cultivar", "id_cultivar", "", obj.id_cultivar, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Return False
                End If
                ' The column order in VALUES matches the order in which the parameters are added
                ' below, which positional OleDb binding needs.
                Dim SQL As String = "INSERT INTO cultivar (id_cultivar,descrizione_cultivar) VALUES (@id_cultivar,@descrizione_cultivar)"
                Dim objCmd As New OleDb.OleDbCommand(SQL, objcn)
                aggiungi_parametro(objCmd, "@id_cultivar", OleDbType.Integer, obj.id_cultivar)
                aggiungi_parametro(objCmd, "@descrizione_cultivar", OleDbType.VarChar, obj.descrizione_cultivar & "")
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim ris_upd As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                If ris_upd = 1 Then
                    flag_ins = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            flag_ins = False
            MsgBox(ex.Message & " - inserimento_record_tabella_tipologia", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag_ins
    End Function
    'AGGIORNAMENTO
    Public Function aggiornamento_record_tabella_tipologia(obj As model_tipologia) As Boolean
        ' Renames the cultivar row with this id. The description parameter is added first because
        ' SET comes before WHERE in the SQL.
        Dim flag_ins As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim SQL As String = "UPDATE cultivar SET descrizione_cultivar=@descrizione_cultivar WHERE id_cultivar=@id_cultivar"
                Dim objCmd As New OleDb.OleDbCommand(SQL, objcn)
                aggiungi_parametro(objCmd, "@descrizione_cultivar", OleDbType.VarChar, obj.descrizione_cultivar & "")
                aggiungi_parametro(objCmd, "@id_cultivar", OleDbType.Integer, obj.id_cultivar)
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim ris_upd As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                If ris_upd = 1 Then
                    flag_ins = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            flag_ins = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_tipologia", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag_ins
    End Function
    'ELIMINAZIONE
    Public Function elimina_record_tabella_tipologia(obj As model_tipologia) As Boolean
        ' Deletes by id_cultivar alone; the description in obj plays no part.
        Dim flag_ins As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim SQL As String = "DELETE FROM cultivar  WHERE id_cultivar=@id_cultivar"
                Dim objCmd As New OleDb.OleDbCommand(SQL, objcn)
                aggiungi_parametro(objCmd, "@id_cultivar", OleDbType.Integer, obj.id_cultivar)
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim ris_upd As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                If ris_upd = 1 Then
                    flag_ins = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            flag_ins = False
            MsgBox(ex.Message & " - elimina_record_tabella_tipologia", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag_ins
    End Function
    'LISTA
    Public Function elenco_record_tabella_tipologia() As List(Of model_tipologia)
        ' As with the unit list, an empty table gives an empty list and Nothing marks a closed
        ' connection or an error.
        Dim lista_tip As List(Of model_tipologia) = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim SQL As String = "SELECT id_cultivar,descrizione_cultivar FROM cultivar "
                Dim objCmd As New OleDbCommand
                With objCmd
                    .CommandText = SQL
                    If Not IsNothing(objTr) Then .Transaction = objTr
                    .Connection = objcn
                End With
                Dim dataReader As OleDbDataReader = objCmd.ExecuteReader()
                objCmd = Nothing
                lista_tip = New List(Of model_tipologia)
                If dataReader.HasRows = True Then
                    Do While dataReader.Read()
                        Dim obj_tip = New model_tipologia()
                        With obj_tip
                            ' A null id makes CInt throw, and the Catch then returns Nothing for
                            ' the whole list.
                            .id_cultivar = CInt(dataReader.Item("id_cultivar"))
                            .descrizione_cultivar = dataReader.Item("descrizione_cultivar").ToString()
                        End With
                        lista_tip.Add(obj_tip)
                        obj_tip = Nothing
                    Loop
                End If
                dataReader.Close()
                dataReader = Nothing
                Return lista_tip
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_tipologia", MsgBoxStyle.Critical, "DrateZo")
            lista_tip = Nothing
        End Try
        Return lista_tip
    End Function
    'DETTAGLIO
    Public Function dettagli_record_tabella_tipologia(obj As model_tipologia) As model_tipologia
        ' Returns the cultivar whose id equals obj.id_cultivar, or Nothing when none matches, the
        ' connection is closed or an error occurs.
        Dim obj_tip As model_tipologia = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim SQL As String = "SELECT id_cultivar,descrizione_cultivar FROM cultivar  WHERE id_cultivar=@id_cultivar"
                Dim objCmd As New OleDbCommand(SQL, objcn)
                aggiungi_parametro(objCmd, "@id_cultivar", OleDbType.Integer, obj.id_cultivar)
                objCmd.Connection = objcn
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim dataReader As OleDbDataReader = objCmd.ExecuteReader()
                objCmd = Nothing
                ' Only the first matching row is mapped.
                If dataReader.HasRows = True Then
                    dataReader.Read()
                    obj_tip = New model_tipologia()
                    With obj_tip
                        .id_cultivar = CInt(dataReader.Item("id_cultivar"))
                        .descrizione_cultivar = dataReader.Item("descrizione_cultivar").ToString()
                    End With
                End If
                dataReader.Close()
                dataReader = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_tipologia", MsgBoxStyle.Critical, "DrateZo")
            obj_tip = Nothing
        End Try
        Return obj_tip
    End Function
#End Region

#Region "scalarino"
    'INSERIMENTO
    Public Function inserimento_record_tabella_scalarino(obj As model_scalarino) As Boolean
        ' Stores obj.scalarino in column descrizione of table scalarino under the caller-supplied
        ' obj.id. The text is bound as LongVarChar, a long-text type, whereas the other tables
        ' bind their descriptions as VarChar.
        Dim flag_ins As Boolean = False
        Try
            ' An id of -1 stops the insert with the counter error before any database work.
            If obj.id = -1 Then
                function_dll.msg_Errore_contatore()
                Return False
            End If
            If objcn.State = ConnectionState.Open Then
                ' Same pre-insert check as for cultivar, here on table scalarino and column id.
                If verifica_indice("scalarino", "id", "", obj.id, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Return False
                End If
                ' Parameters below are added in the order id, descrizione, matching the VALUES
                ' list.
                Dim SQL As String = "INSERT INTO scalarino (id,descrizione) VALUES (@id,@descrizione)"
                Dim objCmd As New OleDb.OleDbCommand(SQL, objcn)
                aggiungi_parametro(objCmd, "@id", OleDbType.Integer, obj.id)
                aggiungi_parametro(objCmd, "@descrizione", OleDbType.LongVarChar, obj.scalarino & "")
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim ris_upd As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                If ris_upd = 1 Then
                    flag_ins = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            flag_ins = False
            MsgBox(ex.Message & " - inserimento_record_tabella_scalarino", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag_ins
    End Function
    'AGGIORNAMENTO
    Public Function aggiornamento_record_tabella_scalarino(obj As model_scalarino) As Boolean
        ' Replaces the text of the scalarino row with obj.id and returns True only when exactly
        ' one row changed.
        Dim flag_ins As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim SQL As String = "UPDATE scalarino SET descrizione=@descrizione WHERE id=@id"
                Dim objCmd As New OleDb.OleDbCommand(SQL, objcn)
                ' Description first, then id, matching SET before WHERE.
                aggiungi_parametro(objCmd, "@descrizione", OleDbType.LongVarChar, obj.scalarino & "")
                aggiungi_parametro(objCmd, "@id", OleDbType.Integer, obj.id)
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim ris_upd As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                If ris_upd = 1 Then
                    flag_ins = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            flag_ins = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_scalarino", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag_ins
    End Function
    'ELIMINAZIONE
    Public Function elimina_record_tabella_scalarino(obj As model_scalarino) As Boolean
        ' Removes the scalarino row with obj.id; a missing id gives 0 rows and False.
        Dim flag_ins As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim SQL As String = "DELETE FROM scalarino  WHERE id=@id"
                Dim objCmd As New OleDb.OleDbCommand(SQL, objcn)
                aggiungi_parametro(objCmd, "@id", OleDbType.Integer, obj.id)
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim ris_upd As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                If ris_upd = 1 Then
                    flag_ins = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            flag_ins = False
            MsgBox(ex.Message & " - elimina_record_tabella_scalarino", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag_ins
    End Function
    'ELENCO
    Public Function elenco_record_tabella_scalarino() As List(Of model_scalarino)
        ' Despite its name, lista_um holds model_scalarino objects. Column descrizione is mapped
        ' onto the model's scalarino property.
        Dim lista_um As List(Of model_scalarino) = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim SQL As String = "SELECT id,descrizione FROM scalarino "
                Dim objCmd As New OleDbCommand
                With objCmd
                    .CommandText = SQL
                    If Not IsNothing(objTr) Then .Transaction = objTr
                    .Connection = objcn
                End With
                Dim dataReader As OleDbDataReader = objCmd.ExecuteReader()
                objCmd = Nothing
                lista_um = New List(Of model_scalarino)
                If dataReader.HasRows = True Then
                    Do While dataReader.Read()
                        Dim obj_um = New model_scalarino()
                        With obj_um
                            .id = CInt(dataReader.Item("id"))
                            ' ToString turns a null descrizione into an empty string, while a null
                            ' id makes CInt throw and sends the whole call to the Catch.
                            .scalarino = dataReader.Item("descrizione").ToString()
                        End With
                        lista_um.Add(obj_um)
                        obj_um = Nothing
                    Loop
                End If
                dataReader.Close()
                dataReader = Nothing
                Return lista_um
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_scalarino", MsgBoxStyle.Critical, "DrateZo")
            lista_um = Nothing
        End Try
        Return lista_um
    End Function
    'DETTAGLI
    Public Function dettagli_record_tabella_scalarino(obj As model_scalarino) As model_scalarino
        ' Returns the scalarino whose id equals obj.id, or Nothing when there is no match, the
        ' connection is closed or an error occurs.
        Dim obj_um As model_scalarino = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim SQL As String = "SELECT id,descrizione FROM scalarino  WHERE id=@id"
                Dim objCmd As New OleDbCommand(SQL, objcn)
                aggiungi_parametro(objCmd, "@id", OleDbType.Integer, obj.id)
                objCmd.Connection = objcn
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim dataReader As OleDbDataReader = objCmd.ExecuteReader()
                objCmd = Nothing
                If dataReader.HasRows = True Then
                    dataReader.Read()
                    obj_um = New model_scalarino()
                    With obj_um
                        .id = CInt(dataReader.Item("id"))
                        .scalarino = dataReader.Item("descrizione").ToString()
                    End With
                End If
                dataReader.Close()
                dataReader = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_scalarino", MsgBoxStyle.Critical, "DrateZo")
            obj_um = Nothing
        End Try
        Return obj_um
    End Function
#End Region

#Region "aspetto"
    'INSERIMENTO
    Public Function inserimento_record_tabella_aspetto(obj As model_aspetto) As Boolean
        ' Writes a row into table aspetto with the caller's id, its description and the flag
        ' obj.predfinito stored in column ppred.
        Dim flag_ins As Boolean = False
        Try
            ' An id of -1 ends the insert with the counter error before the connection check.
            If obj.id_aspetto = -1 Then
                function_dll.msg_Errore_contatore()
                Return False
            End If
            If objcn.State = ConnectionState.Open Then
                ' The row is written only when verifica_indice returns True for table aspetto and
                ' column id_aspetto.
                If verifica_indice("aspetto", "id_aspetto", "", obj.id_aspetto, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Return False
                End If
                Dim SQL As String = "INSERT INTO aspetto (id_aspetto,descrizione_aspetto,ppred) VALUES (@id_aspetto,@descrizione_aspetto,@ppred)"
                Dim objCmd As New OleDb.OleDbCommand(SQL, objcn)
                aggiungi_parametro(objCmd, "@id_aspetto", OleDbType.Integer, obj.id_aspetto)
                aggiungi_parametro(objCmd, "@descrizione_aspetto", OleDbType.VarChar, obj.descrizione_aspetto & "")
                ' The flag is the third parameter, matching the third placeholder @ppred.
                aggiungi_parametro(objCmd, "@ppred", OleDbType.Boolean, obj.predfinito)
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim ris_upd As Integer = objCmd.ExecuteNonQuery

                objCmd = Nothing
                If ris_upd = 1 Then
                    flag_ins = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            flag_ins = False
            MsgBox(ex.Message & " - inserimento_record_tabella_aspetto", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag_ins
    End Function
    'AGGIORNAMENTO

    Public Function aggiornamento_record_tabella_aspetto(obj As model_aspetto) As Boolean
        ' Updates the description and ppred flag of the aspetto row with obj.id_aspetto. As with
        ' units, setting ppred here leaves other rows' flags untouched.
        Dim flag_ins As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim SQL As String = "UPDATE aspetto SET descrizione_aspetto=@descrizione_aspetto,ppred=@ppred WHERE id_aspetto=@id_aspetto"
                Dim objCmd As New OleDb.OleDbCommand(SQL, objcn)
                ' Parameters follow the SQL order: description, ppred, then id in the WHERE
                ' clause.
                aggiungi_parametro(objCmd, "@descrizione_aspetto", OleDbType.VarChar, obj.descrizione_aspetto & "")
                aggiungi_parametro(objCmd, "@ppred", OleDbType.Boolean, obj.predfinito)
                aggiungi_parametro(objCmd, "@id_aspetto", OleDbType.Integer, obj.id_aspetto)
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim ris_upd As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                ' True only for exactly one updated row. An unknown id returns False without a
                ' message.
                If ris_upd = 1 Then
                    flag_ins = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            flag_ins = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_aspetto", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return flag_ins
    End Function

#End Region

End Class
