' Data-access routines for three small lookup tables, aspetto, causali and porto, each row holding
' an id, a description and a ppred flag that marks a default entry. Every routine checks that the
' shared connection objcn is open, builds a parameterized OleDb command, enlists it in objTr when
' a transaction is active, and either maps rows to model objects or turns the affected-row count
' into a Boolean. Errors do not reach the caller: a closed connection shows function_dll's
' connection error, an exception is shown in a message box, and in both cases the result is False
' or Nothing. Callers must therefore open objcn, and optionally start objTr, before calling, and
' must check reads for Nothing.
Imports System.Data.OleDb
Partial Public Class manager_bancadati
    Inherits Database

    'Aspetto
    Public Function elimina_record_tabella_aspetto(ByVal obj As model_aspetto) As Boolean
        ' The function name doubles as the result variable, so it starts as False and every path
        ' that does not reach a one-row delete returns False, including the closed-connection
        ' branch.
        elimina_record_tabella_aspetto = False
        Try
            ' objcn is shared by all routines in this class and is never opened here; if it is not
            ' open, nothing runs and only an error message is shown.
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                Dim tsql As String = "DELETE FROM aspetto " & _
                                     " WHERE id_aspetto=@id_aspetto"
                cmd = New OleDbCommand(tsql, objcn)
                ' The id is the only value read from obj, so a model with just id_aspetto set is
                ' enough to delete a row.
                aggiungi_parametro(cmd, "@id_aspetto", OleDbType.Integer, obj.id_aspetto)
                ' When a local transaction is pending on objcn, OleDb will not execute a command
                ' that does not carry it, so the command is enlisted in objTr; the delete is then
                ' undone if the caller rolls back.
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim n As Integer
                ' ExecuteNonQuery returns the number of rows removed; an id that matches nothing
                ' gives 0 and raises no exception.
                n = cmd.ExecuteNonQuery
                cmd = Nothing
                ' Only exactly one affected row counts as success. Deleting an id that does not
                ' exist returns False with no message, and if the id matched two rows both would
                ' be removed yet False would be returned.
                If n = 1 Then elimina_record_tabella_aspetto = True


            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' Any exception from building or running the command ends here. The caller sees only
            ' False, and the user sees the exception text with the routine's name appended to
            ' identify where it failed.
            elimina_record_tabella_aspetto = False
            MsgBox(ex.Message() & " - " & "elimina_record_tabella_aspetto", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return elimina_record_tabella_aspetto
    End Function
    ''' <summary>
    ''' Returns every aspetto row as a new model, in whatever order the provider yields because the
    ''' query has no ORDER BY. An empty table gives an empty list, while a closed connection or an
    ''' exception gives Nothing, so callers must tell the two apart.
    ''' </summary>
    Public Function elenco_record_tabella_aspetto() As List(Of model_aspetto)
        elenco_record_tabella_aspetto = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                Dim tsql As String = "SELECT id_aspetto,descrizione_aspetto,ppred FROM aspetto "
                cmd = New OleDbCommand
                cmd.CommandText = tsql
                ' This command is built without a connection and gets its transaction before its
                ' connection; both only need to be set before ExecuteReader runs.
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                cmd.Connection = objcn
                Dim objDataReader As OleDb.OleDbDataReader
                objDataReader = cmd.ExecuteReader
                ' Clearing the command variable does not affect the reader, which keeps reading
                ' through objcn.
                cmd = Nothing
                Dim lista_oggetti As New List(Of model_aspetto)
                Dim obj As model_aspetto
                ' HasRows guards only the loop; with no rows the empty list below is still
                ' returned.
                If objDataReader.HasRows Then
                    Do While objDataReader.Read()
                        obj = New model_aspetto
                        With obj
                            .id_aspetto = objDataReader.Item("id_aspetto")
                            ' ToString turns a null description, which arrives as DBNull, into an
                            ' empty string, so a loaded model never has Nothing here.
                            .descrizione_aspetto = objDataReader.Item("descrizione_aspetto").ToString()
                            ' The ppred column feeds the model property predfinito through
                            ' implicit conversion.
                            .predfinito = objDataReader.Item("ppred")
                        End With
                        lista_oggetti.Add(obj)
                        obj = Nothing
                    Loop
                End If
                ' OleDb allows only one open reader per connection, so the reader is closed before
                ' objcn can serve the next command.
                objDataReader.Close()
                objDataReader = Nothing
                ' The list is handed back only after the read loop and Close succeed, so a failure
                ' partway through yields Nothing rather than a partial list.
                elenco_record_tabella_aspetto = lista_oggetti

            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message() & " - " & "elenco_record_tabella_aspetto", MsgBoxStyle.Critical, "DrateZo")
            elenco_record_tabella_aspetto = Nothing
        End Try
        Return elenco_record_tabella_aspetto
    End Function

    ''' <summary>
    ''' Looks up one aspetto by obj.id_aspetto and returns a freshly built model, leaving obj
    ''' unchanged. Nothing comes back when no row matches, when the connection is closed or when an
    ''' exception occurs.
    ''' </summary>
    Public Function dettagli_record_tabella_aspetto(ByVal obj As model_aspetto) As model_aspetto
        dettagli_record_tabella_aspetto = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                Dim tsql As String = "SELECT id_aspetto,descrizione_aspetto,ppred FROM aspetto " & _
                                     " WHERE id_aspetto=@id_aspetto"
                cmd = New OleDbCommand(tsql, objcn)
                ' OleDb binds parameters by position, not by name, so this value fills the single
                ' placeholder in the WHERE clause.
                aggiungi_parametro(cmd, "@id_aspetto", OleDbType.Integer, obj.id_aspetto)
                cmd.Connection = objcn
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim objDataReader As OleDb.OleDbDataReader
                objDataReader = cmd.ExecuteReader
                cmd = Nothing
                If objDataReader.HasRows Then
                    ' Only the first row read is mapped; any further rows with the same id are
                    ' ignored.
                    objDataReader.Read()
                    Dim obj_letto As New model_aspetto
                    With obj_letto
                        .id_aspetto = objDataReader.Item("id_aspetto")
                        .descrizione_aspetto = objDataReader.Item("descrizione_aspetto").ToString()
                        .predfinito = objDataReader.Item("ppred")
                    End With
                    dettagli_record_tabella_aspetto = obj_letto
                    obj_letto = Nothing
                End If
                ' The reader is closed on both the found and not-found paths, so objcn is free for
                ' the next command either way.
                objDataReader.Close()
                objDataReader = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message() & " - " & "dettagli_record_tabella_aspetto", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_aspetto = Nothing
        End Try
        Return dettagli_record_tabella_aspetto
    End Function
    ''' <summary>
    ''' Finds the aspetto row flagged as default. Unlike the lookup by id, a table with no flagged
    ''' row returns a blank new model instead of Nothing, so callers can read its fields without a
    ''' null check; Nothing still comes back for a closed connection or an exception.
    ''' </summary>
    Public Function dettagli_record_tabella_aspetto_predefinito(ByVal obj As model_aspetto) As model_aspetto
        dettagli_record_tabella_aspetto_predefinito = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                ' The filter is written as a literal in the SQL text, so the rows returned are
                ' exactly those whose ppred is true.
                Dim tsql As String = "SELECT id_aspetto,descrizione_aspetto,ppred FROM aspetto " & _
                                     " WHERE ppred=true"
                cmd = New OleDbCommand(tsql, objcn)
                aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, True)
                cmd.Connection = objcn
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim objDataReader As OleDb.OleDbDataReader
                objDataReader = cmd.ExecuteReader
                cmd = Nothing
                ' If several rows carry the flag, the one the provider returns first is used, and
                ' with no ORDER BY which row that is is not fixed.
                If objDataReader.HasRows Then
                    objDataReader.Read()
                    Dim obj_letto As New model_aspetto
                    With obj_letto
                        .id_aspetto = objDataReader.Item("id_aspetto")
                        .descrizione_aspetto = objDataReader.Item("descrizione_aspetto").ToString()
                        .predfinito = objDataReader.Item("ppred")
                    End With
                    dettagli_record_tabella_aspetto_predefinito = obj_letto
                    obj_letto = Nothing
                Else
                    ' The blank model holds whatever default values the model class gives its
                    ' fields.
                    dettagli_record_tabella_aspetto_predefinito = New model_aspetto
                End If
                objDataReader.Close()
                objDataReader = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message() & " - " & "dettagli_record_tabella_aspetto_predefinito", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_aspetto_predefinito = Nothing
        End Try
        Return dettagli_record_tabella_aspetto_predefinito
    End Function
    'Causali
    Public Function inserimento_record_tabella_causali(ByVal obj As model_causali) As Boolean
        ' Inserts one causale using the id the caller supplies, since the statement lists
        ' id_causale explicitly. The result is True only when exactly one row was written.
        inserimento_record_tabella_causali = False
        Try
            ' An id of -1 is treated as a failed counter value. The error is reported, and Exit
            ' Function returns the False set above before the connection is even checked.
            If obj.id_causale = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                ' verifica_indice gets the table, the key column, the new id and the current
                ' connection and transaction. If it returns False, the insert is abandoned with an
                ' index error message and the function returns False.
                If verifica_indice("causali", "id_causale", "", obj.id_causale, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If
                Dim cmd As OleDbCommand
                ' The three placeholders are matched to parameters by position, so the
                ' aggiungi_parametro calls below must stay in the same order as the column list.
                Dim tsql As String = "INSERT INTO causali (id_causale,descrizione_causale,ppred) VALUES (@id_causale,@descrizione_causale,@ppred)"
                cmd = New OleDbCommand(tsql, objcn)
                aggiungi_parametro(cmd, "@id_causale", OleDbType.Integer, obj.id_causale)
                ' Appending an empty string turns a Nothing description into "", so the VarChar
                ' parameter always receives a string.
                aggiungi_parametro(cmd, "@descrizione_causale", OleDbType.VarChar, obj.descrizione_causale & "")
                aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, obj.predfinito)
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim n As Integer
                n = cmd.ExecuteNonQuery
                cmd = Nothing
                ' A provider error such as a duplicate key raises an exception and goes to the
                ' Catch block instead of producing n = 0.
                If n = 1 Then inserimento_record_tabella_causali = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            inserimento_record_tabella_causali = False
            MsgBox(ex.Message() & " - " & "inserimento_record_tabella_causali", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return inserimento_record_tabella_causali
    End Function
    ''' <summary>
    ''' Rewrites the description and default flag of the causale whose id is obj.id_causale; this
    ''' routine never changes the id. An id with no row gives 0 affected rows and returns False with
    ''' no message.
    ''' </summary>
    Public Function aggiornamento_record_tabella_causali(ByVal obj As model_causali) As Boolean
        aggiornamento_record_tabella_causali = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                ' Because binding is positional, parameters must be added as description, flag,
                ' id, the order their placeholders appear in SET and then WHERE. Adding the id
                ' first would shift every value into the wrong placeholder.
                Dim tsql As String = "UPDATE causali SET descrizione_causale=@descrizione_causale,ppred=@ppred WHERE id_causale=@id_causale"
                cmd = New OleDbCommand(tsql, objcn)
                aggiungi_parametro(cmd, "@descrizione_causale", OleDbType.VarChar, obj.descrizione_causale & "")
                ' Only this row's flag is written; any other causale already flagged as default
                ' keeps its flag.
                aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, obj.predfinito)
                aggiungi_parametro(cmd, "@id_causale", OleDbType.Integer, obj.id_causale)
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim n As Integer
                n = cmd.ExecuteNonQuery
                cmd = Nothing
                If n = 1 Then aggiornamento_record_tabella_causali = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' An update that fails with an exception returns False, the same result as an update
            ' that matched no row.
            aggiornamento_record_tabella_causali = False
            MsgBox(ex.Message() & " - " & "aggiornamento_record_tabella_causali", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornamento_record_tabella_causali
    End Function
    ''' <summary>
    ''' Deletes the causale with obj.id_causale. As with aspetto, the result is True for exactly one
    ''' removed row and False for none, for a closed connection or for an exception.
    ''' </summary>
    Public Function elimina_record_tabella_causali(ByVal obj As model_causali) As Boolean
        elimina_record_tabella_causali = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                Dim tsql As String = "DELETE FROM causali " & _
                                     " WHERE id_causale=@id_causale"
                cmd = New OleDbCommand(tsql, objcn)
                aggiungi_parametro(cmd, "@id_causale", OleDbType.Integer, obj.id_causale)
                ' Enlisting in objTr lets the caller group this delete with other changes and
                ' commit or roll them back together.
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim n As Integer
                n = cmd.ExecuteNonQuery
                cmd = Nothing
                If n = 1 Then elimina_record_tabella_causali = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            elimina_record_tabella_causali = False
            MsgBox(ex.Message() & " - " & "elimina_record_tabella_causali", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return elimina_record_tabella_causali
    End Function
    ''' <summary>
    ''' Returns all causali as models. An empty table yields an empty list, while a closed
    ''' connection or an error yields Nothing.
    ''' </summary>
    Public Function elenco_record_tabella_causali() As List(Of model_causali)
        elenco_record_tabella_causali = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                Dim tsql As String = "SELECT id_causale,descrizione_causale,ppred FROM causali "
                cmd = New OleDbCommand
                cmd.CommandText = tsql
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                cmd.Connection = objcn
                Dim objDataReader As OleDb.OleDbDataReader
                objDataReader = cmd.ExecuteReader
                cmd = Nothing
                Dim lista_oggetti As New List(Of model_causali)
                Dim obj As model_causali
                If objDataReader.HasRows Then
                    ' Each row gets its own new model instance, so the list never holds two
                    ' references to the same object.
                    Do While objDataReader.Read()
                        obj = New model_causali
                        With obj
                            .id_causale = objDataReader.Item("id_causale")
                            ' A null description becomes "" through ToString, just as in the
                            ' aspetto list.
                            .descrizione_causale = objDataReader.Item("descrizione_causale").ToString()
                            .predfinito = objDataReader.Item("ppred")
                        End With
                        lista_oggetti.Add(obj)
                        obj = Nothing
                    Loop
                End If
                objDataReader.Close()
                objDataReader = Nothing
                elenco_record_tabella_causali = lista_oggetti

            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message() & " - " & "elenco_record_tabella_causali", MsgBoxStyle.Critical, "DrateZo")
            elenco_record_tabella_causali = Nothing
        End Try
        Return elenco_record_tabella_causali
    End Function

    ''' <summary>
    ''' Fetches one causale by id. Nothing means not found, connection closed or failure, and the
    ''' return value alone cannot tell these cases apart.
    ''' </summary>
    Public Function dettagli_record_tabella_causali(ByVal obj As model_causali) As model_causali
        dettagli_record_tabella_causali = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                Dim tsql As String = "SELECT id_causale,descrizione_causale,ppred FROM causali " & _
                                     " WHERE id_causale=@id_causale"
                cmd = New OleDbCommand(tsql, objcn)
                aggiungi_parametro(cmd, "@id_causale", OleDbType.Integer, obj.id_causale)
                cmd.Connection = objcn
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim objDataReader As OleDb.OleDbDataReader
                objDataReader = cmd.ExecuteReader
                cmd = Nothing
                If objDataReader.HasRows Then
                    ' A single Read is enough because only the first matching row is used.
                    objDataReader.Read()
                    Dim obj_letto As New model_causali
                    With obj_letto
                        .id_causale = objDataReader.Item("id_causale")
                        .descrizione_causale = objDataReader.Item("descrizione_causale").ToString()
                        .predfinito = objDataReader.Item("ppred")
                    End With
                    dettagli_record_tabella_causali = obj_letto
                    obj_letto = Nothing
                End If
                objDataReader.Close()
                objDataReader = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message() & " - " & "dettagli_record_tabella_causali", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_causali = Nothing
        End Try
        Return dettagli_record_tabella_causali
    End Function
    Public Function dettagli_record_tabella_causali_predefinito(ByVal obj As model_causali) As model_causali
        dettagli_record_tabella_causali_predefinito = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                Dim tsql As String = "SELECT id_causale,descrizione_causale,ppred FROM causali " & _
                                     " WHERE ppred=@ppred"
                cmd = New OleDbCommand(tsql, objcn)
                ' True binds to the only placeholder in the statement, @ppred.
                aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, True)
                cmd.Connection = objcn
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim objDataReader As OleDb.OleDbDataReader
                objDataReader = cmd.ExecuteReader
                cmd = Nothing
                If objDataReader.HasRows Then
                    ' With several flagged causali, only the first one returned is mapped.
                    objDataReader.Read()
                    Dim obj_letto As New model_causali
                    With obj_letto
                        .id_causale = objDataReader.Item("id_causale")
                        .descrizione_causale = objDataReader.Item("descrizione_causale").ToString()
                        .predfinito = objDataReader.Item("ppred")
                    End With
                    dettagli_record_tabella_causali_predefinito = obj_letto
                    obj_letto = Nothing
                Else
                    ' When no causale is flagged, a new empty model is returned, so the caller
                    ' still gets an object to read from.
                    dettagli_record_tabella_causali_predefinito = New model_causali
                End If
                objDataReader.Close()
                objDataReader = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message() & " - " & "dettagli_record_tabella_causali_predefinito", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_causali_predefinito = Nothing
        End Try
        Return dettagli_record_tabella_causali_predefinito
    End Function
    'Porto
    Public Function inserimento_record_tabella_porto(ByVal obj As model_porto) As Boolean
        ' The porto insert applies the same three guards in the same order as the causali insert:
        ' the -1 id check, the open-connection check, then verifica_indice on porto and id_porto.
        ' Any failing guard returns False.
        inserimento_record_tabella_porto = False
        Try
            If obj.id_porto = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If
            If objcn.State = ConnectionState.Open Then
                If verifica_indice("porto", "id_porto", "", obj.id_porto, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If
                Dim cmd As OleDbCommand
                ' Parameters follow the column order id_porto, descrizione_porto, ppred, because
                ' OleDb matches them by position.
                Dim tsql As String = "INSERT INTO porto (id_porto,descrizione_porto,ppred) VALUES (@id_porto,@descrizione_porto,@ppred)"
                cmd = New OleDbCommand(tsql, objcn)
                aggiungi_parametro(cmd, "@id_porto", OleDbType.Integer, obj.id_porto)
                ' Concatenating "" guarantees a string even when descrizione_porto is Nothing.
                aggiungi_parametro(cmd, "@descrizione_porto", OleDbType.VarChar, obj.descrizione_porto & "")
                aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, obj.predfinito)
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim n As Integer
                n = cmd.ExecuteNonQuery
                cmd = Nothing
                ' For example, a successful insert reports n = 1 and returns True, while a
                ' statement that writes nothing reports 0 and the function stays False.
                If n = 1 Then inserimento_record_tabella_porto = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            inserimento_record_tabella_porto = False
            MsgBox(ex.Message() & " - " & "inserimento_record_tabella_porto", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return inserimento_record_tabella_porto
    End Function
    ''' <summary>
    ''' Updates the description and default flag of the porto identified by obj.id_porto and returns
    ''' True only when exactly one row changed.
    ''' </summary>
    Public Function aggiornamento_record_tabella_porto(ByVal obj As model_porto) As Boolean
        aggiornamento_record_tabella_porto = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                Dim tsql As String = "UPDATE porto SET descrizione_porto=@descrizione_porto,ppred=@ppred WHERE id_porto=@id_porto"
                cmd = New OleDbCommand(tsql, objcn)
                aggiungi_parametro(cmd, "@descrizione_porto", OleDbType.VarChar, obj.descrizione_porto & "")
                aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, obj.predfinito)
                ' The id is added last because its placeholder is the last one in the statement,
                ' after the two in SET.
                aggiungi_parametro(cmd, "@id_porto", OleDbType.Integer, obj.id_porto)
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim n As Integer
                n = cmd.ExecuteNonQuery
                cmd = Nothing
                ' Two rows sharing an id would both be updated, but n would be 2 and the result
                ' False.
                If n = 1 Then aggiornamento_record_tabella_porto = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            aggiornamento_record_tabella_porto = False
            MsgBox(ex.Message() & " - " & "aggiornamento_record_tabella_porto", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornamento_record_tabella_porto
    End Function
    ''' <summary>
    ''' Deletes the porto with obj.id_porto and returns True only when exactly one row was removed.
    ''' </summary>
    Public Function elimina_record_tabella_porto(ByVal obj As model_porto) As Boolean
        elimina_record_tabella_porto = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                Dim tsql As String = "DELETE FROM porto " & _
                                     " WHERE id_porto=@id_porto"
                cmd = New OleDbCommand(tsql, objcn)
                aggiungi_parametro(cmd, "@id_porto", OleDbType.Integer, obj.id_porto)
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim n As Integer
                n = cmd.ExecuteNonQuery
                cmd = Nothing
                ' A second delete of the same id finds nothing, so n is 0 and the result is False.
                If n = 1 Then elimina_record_tabella_porto = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            elimina_record_tabella_porto = False
            MsgBox(ex.Message() & " - " & "elimina_record_tabella_porto", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return elimina_record_tabella_porto
    End Function
    ''' <summary>
    ''' Returns every porto row as a model. An empty table yields an empty list, and a closed
    ''' connection or an exception yields Nothing.
    ''' </summary>
    Public Function elenco_record_tabella_porto() As List(Of model_porto)
        elenco_record_tabella_porto = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                Dim tsql As String = "SELECT id_porto,descrizione_porto,ppred FROM porto "
                cmd = New OleDbCommand
                cmd.CommandText = tsql
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                cmd.Connection = objcn
                Dim objDataReader As OleDb.OleDbDataReader
                objDataReader = cmd.ExecuteReader
                cmd = Nothing
                Dim lista_oggetti As New List(Of model_porto)
                Dim obj As model_porto
                If objDataReader.HasRows Then
                    Do While objDataReader.Read()
                        obj = New model_porto
                        With obj
                            ' id_porto is assigned from the reader item through implicit
                            ' conversion.
                            .id_porto = objDataReader.Item("id_porto")
                            .descrizione_porto = objDataReader.Item("descrizione_porto").ToString()
                            .predfinito = objDataReader.Item("ppred")
                        End With
                        lista_oggetti.Add(obj)
                        obj = Nothing
                    Loop
                End If
                objDataReader.Close()
                objDataReader = Nothing
                ' The list is returned only after the reader has been closed without error.
                elenco_record_tabella_porto = lista_oggetti

            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message() & " - " & "elenco_record_tabella_porto", MsgBoxStyle.Critical, "DrateZo")
            elenco_record_tabella_porto = Nothing
        End Try
        Return elenco_record_tabella_porto
    End Function

    ''' <summary>
    ''' Fetches one porto by obj.id_porto into a new model, or returns Nothing when no row matches,
    ''' the connection is closed or an error occurs.
    ''' </summary>
    Public Function dettagli_record_tabella_porto(ByVal obj As model_porto) As model_porto
        dettagli_record_tabella_porto = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                Dim tsql As String = "SELECT id_porto,descrizione_porto,ppred FROM porto " & _
                                     " WHERE id_porto=@id_porto"
                cmd = New OleDbCommand(tsql, objcn)
                aggiungi_parametro(cmd, "@id_porto", OleDbType.Integer, obj.id_porto)
                cmd.Connection = objcn
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim objDataReader As OleDb.OleDbDataReader
                objDataReader = cmd.ExecuteReader
                cmd = Nothing
                ' With no matching row, nothing is assigned and the Nothing set at entry is
                ' returned.
                If objDataReader.HasRows Then
                    objDataReader.Read()
                    Dim obj_letto As New model_porto
                    With obj_letto
                        .id_porto = objDataReader.Item("id_porto")
                        .descrizione_porto = objDataReader.Item("descrizione_porto").ToString()
                        .predfinito = objDataReader.Item("ppred")
                    End With
                    dettagli_record_tabella_porto = obj_letto
                    obj_letto = Nothing
                End If
                objDataReader.Close()
                objDataReader = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message() & " - " & "dettagli_record_tabella_porto", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_porto = Nothing
        End Try
        Return dettagli_record_tabella_porto
    End Function
    ''' <summary>
    ''' Default-porto lookup. It returns the first row whose ppred is True, a blank model when there
    ''' is none, and Nothing on a closed connection or an exception.
    ''' </summary>
    Public Function dettagli_record_tabella_porto_predefinito(ByVal obj As model_porto) As model_porto
        dettagli_record_tabella_porto_predefinito = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim cmd As OleDbCommand
                Dim tsql As String = "SELECT id_porto,descrizione_porto,ppred FROM porto " & _
                                     " WHERE ppred=@ppred"
                cmd = New OleDbCommand(tsql, objcn)
                ' The literal True fills the @ppred placeholder, so only flagged rows are read.
                aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, True)
                cmd.Connection = objcn
                If IsNothing(objTr) = False Then cmd.Transaction = objTr
                Dim objDataReader As OleDb.OleDbDataReader
                objDataReader = cmd.ExecuteReader
                cmd = Nothing
                If objDataReader.HasRows Then
                    objDataReader.Read()
                    Dim obj_letto As New model_porto
                    With obj_letto
                        .id_porto = objDataReader.Item("id_porto")
                        .descrizione_porto = objDataReader.Item("descrizione_porto").ToString()
                        .predfinito = objDataReader.Item("ppred")
                    End With
                    dettagli_record_tabella_porto_predefinito = obj_letto
                    obj_letto = Nothing
                Else
                    ' A blank model distinguishes "no default porto" from the Nothing returned on
                    ' failure.
                    dettagli_record_tabella_porto_predefinito = New model_porto
                End If
                objDataReader.Close()
                objDataReader = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message() & " - " & "dettagli_record_tabella_porto_predefinito", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_porto_predefinito = Nothing
        End Try
        Return dettagli_record_tabella_porto_predefinito
    End Function
End Class
