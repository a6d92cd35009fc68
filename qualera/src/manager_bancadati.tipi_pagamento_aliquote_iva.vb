' Stores and reads payment types and VAT rates through the OleDb connection objcn and the optional
' transaction objTr, which these methods use but never open, commit or close. Each method first
' checks that objcn is open, builds a parameterised command, attaches objTr when one is set, and
' reports problems with message boxes instead of throwing. Writes return True only when exactly
' one row changes, so a missing id gives False. Reads return Nothing when the connection is closed
' or an error occurs. A deleted payment type is removed from the table, while a deleted VAT rate
' is only flagged as hidden.
Partial Public Class manager_bancadati
    Inherits Database

#Region "tabella tipi_pagamenti"
    Public Function inserimento_record_tabella_tipi_pagamento(obj As model_tipi_pagamenti) As Boolean
        Dim res_query_bool As Boolean = False

        Try
            ' An id of -1 is refused before any database work: the counter error message is shown
            ' and Exit Function returns the default False.
            If obj.id_pagamento = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If

            ' A closed connection does not throw; it shows the connection error message and
            ' returns False.
            If objcn.State = ConnectionState.Open Then

                ' The insert runs only when verifica_indice accepts this id for tipi_pagamenti;
                ' otherwise the index error message is shown and False is returned. The check runs
                ' inside objTr, so it sees the transaction's uncommitted rows.
                If verifica_indice("tipi_pagamenti", "id_pagamento", "", obj.id_pagamento, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If

                ' The six g/r/f column groups hold giorniN, rataN and fine_meseN for instalments 1
                ' to 6, and dsfe1 holds descrizione_pagamento_fe.
                Dim strquery As String = "INSERT INTO tipi_pagamenti " &
                "(id_pagamento,descrizione_pagamento,g1,r1,f1,g2,r2,f2,g3,r3,f3,g4,r4,f4," &
                "g5,r5,f5,g6,r6,f6,dsfe1) " &
                "VALUES (@id_pagamento,@descrizione_pagamento,@g1,@r1,@f1,@g2,@r2,@f2,@g3,@r3,@f3,@g4,@r4,@f4," &
                "@g5,@r5,@f5,@g6,@r6,@f6,@dsfe1)"
                Dim objcmd As New OleDb.OleDbCommand(strquery, objcn)

                ' OleDb binds parameters by position, not by name, so these calls must follow the
                ' placeholder order in the VALUES list exactly. Reordering either side silently
                ' stores values in the wrong columns.
                aggiungi_parametro(objcmd, "@id_pagamento", OleDb.OleDbType.Integer, obj.id_pagamento)
                ' Concatenating with "" turns a Nothing description into an empty string, so the
                ' VarChar parameter always gets a string.
                aggiungi_parametro(objcmd, "@descrizione_pagamento", OleDb.OleDbType.VarChar, obj.descrizione_pagamento & "")
                aggiungi_parametro(objcmd, "@g1", OleDb.OleDbType.Integer, obj.giorni1)
                aggiungi_parametro(objcmd, "@r1", OleDb.OleDbType.Double, obj.rata1)
                aggiungi_parametro(objcmd, "@f1", OleDb.OleDbType.Boolean, obj.fine_mese1)
                aggiungi_parametro(objcmd, "@g2", OleDb.OleDbType.Integer, obj.giorni2)
                aggiungi_parametro(objcmd, "@r2", OleDb.OleDbType.Double, obj.rata2)
                aggiungi_parametro(objcmd, "@f2", OleDb.OleDbType.Boolean, obj.fine_mese2)
                aggiungi_parametro(objcmd, "@g3", OleDb.OleDbType.Integer, obj.giorni3)
                aggiungi_parametro(objcmd, "@r3", OleDb.OleDbType.Double, obj.rata3)
                aggiungi_parametro(objcmd, "@f3", OleDb.OleDbType.Boolean, obj.fine_mese3)
                aggiungi_parametro(objcmd, "@g4", OleDb.OleDbType.Integer, obj.giorni4)
                aggiungi_parametro(objcmd, "@r4", OleDb.OleDbType.Double, obj.rata4)
                aggiungi_parametro(objcmd, "@f4", OleDb.OleDbType.Boolean, obj.fine_mese4)
                aggiungi_parametro(objcmd, "@g5", OleDb.OleDbType.Integer, obj.giorni5)
                aggiungi_parametro(objcmd, "@r5", OleDb.OleDbType.Double, obj.rata5)
                aggiungi_parametro(objcmd, "@f5", OleDb.OleDbType.Boolean, obj.fine_mese5)
                aggiungi_parametro(objcmd, "@g6", OleDb.OleDbType.Integer, obj.giorni6)
                aggiungi_parametro(objcmd, "@r6", OleDb.OleDbType.Double, obj.rata6)
                aggiungi_parametro(objcmd, "@f6", OleDb.OleDbType.Boolean, obj.fine_mese6)
                aggiungi_parametro(objcmd, "@dsfe1", OleDb.OleDbType.VarChar, obj.descrizione_pagamento_fe & "")

                ' When the connection has an open transaction, OleDb requires each command to
                ' carry it, so the insert joins objTr and is committed or rolled back with it.
                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                Dim result As Integer = objcmd.ExecuteNonQuery
                objcmd = Nothing
                ' Success means exactly one affected row; any other count leaves the result False.
                If result = 1 Then res_query_bool = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' Any exception, including one from verifica_indice or ExecuteNonQuery, is shown to
            ' the user and turned into a False return, so callers must check the Boolean.
            res_query_bool = False
            MsgBox(ex.Message & " - inserimento_record_tabella_tipi_pagamento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return res_query_bool
    End Function

    ''' <summary>
    ''' Rewrites every column of the row whose id_pagamento matches obj, so fields left unset on obj
    ''' overwrite the stored values with their defaults.
    ''' </summary>
    Public Function aggiornamento_record_tabella_tipi_pagamento(obj As model_tipi_pagamenti) As Boolean
        Dim res_query_bool As Boolean = False

        Try
            If objcn.State = ConnectionState.Open Then

                ' The id is not part of the SET list; it only selects the row.
                Dim strquery As String = "UPDATE tipi_pagamenti SET " &
                "descrizione_pagamento=@descrizione_pagamento,g1=@g1,r1=@r1,f1=@f1,g2=@g2,r2=@r2,f2=@f2,g3=@g3,r3=@r3,f3=@f3,g4=@g4,r4=@r4,f4=@f4," &
                "g5=@g5,r5=@r5,f5=@f5,g6=@g6,r6=@r6,f6=@f6,dsfe1=@dsfe1" &
                " WHERE id_pagamento=@id_pagamento"
                Dim objcmd As New OleDb.OleDbCommand(strquery, objcn)

                aggiungi_parametro(objcmd, "@descrizione_pagamento", OleDb.OleDbType.VarChar, obj.descrizione_pagamento & "")
                aggiungi_parametro(objcmd, "@g1", OleDb.OleDbType.Integer, obj.giorni1)
                aggiungi_parametro(objcmd, "@r1", OleDb.OleDbType.Double, obj.rata1)
                aggiungi_parametro(objcmd, "@f1", OleDb.OleDbType.Boolean, obj.fine_mese1)
                aggiungi_parametro(objcmd, "@g2", OleDb.OleDbType.Integer, obj.giorni2)
                aggiungi_parametro(objcmd, "@r2", OleDb.OleDbType.Double, obj.rata2)
                aggiungi_parametro(objcmd, "@f2", OleDb.OleDbType.Boolean, obj.fine_mese2)
                aggiungi_parametro(objcmd, "@g3", OleDb.OleDbType.Integer, obj.giorni3)
                aggiungi_parametro(objcmd, "@r3", OleDb.OleDbType.Double, obj.rata3)
                aggiungi_parametro(objcmd, "@f3", OleDb.OleDbType.Boolean, obj.fine_mese3)
                aggiungi_parametro(objcmd, "@g4", OleDb.OleDbType.Integer, obj.giorni4)
                aggiungi_parametro(objcmd, "@r4", OleDb.OleDbType.Double, obj.rata4)
                aggiungi_parametro(objcmd, "@f4", OleDb.OleDbType.Boolean, obj.fine_mese4)
                aggiungi_parametro(objcmd, "@g5", OleDb.OleDbType.Integer, obj.giorni5)
                aggiungi_parametro(objcmd, "@r5", OleDb.OleDbType.Double, obj.rata5)
                aggiungi_parametro(objcmd, "@f5", OleDb.OleDbType.Boolean, obj.fine_mese5)
                aggiungi_parametro(objcmd, "@g6", OleDb.OleDbType.Integer, obj.giorni6)
                aggiungi_parametro(objcmd, "@r6", OleDb.OleDbType.Double, obj.rata6)
                aggiungi_parametro(objcmd, "@f6", OleDb.OleDbType.Boolean, obj.fine_mese6)
                aggiungi_parametro(objcmd, "@dsfe1", OleDb.OleDbType.VarChar, obj.descrizione_pagamento_fe & "")
                ' @id_pagamento is added last because the WHERE placeholder comes after all SET
                ' placeholders, and OleDb matches parameters by position.
                aggiungi_parametro(objcmd, "@id_pagamento", OleDb.OleDbType.Integer, obj.id_pagamento)

                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                Dim result As Integer = objcmd.ExecuteNonQuery
                objcmd = Nothing
                ' An id with no matching row affects 0 rows and returns False without an error
                ' message.
                If result = 1 Then res_query_bool = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            res_query_bool = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_tipi_pagamento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return res_query_bool
    End Function

    ''' <summary>
    ''' Deletes the payment type physically; only obj.id_pagamento is read.
    ''' </summary>
    Public Function elimina_record_tabella_tipi_pagamento(obj As model_tipi_pagamenti) As Boolean
        Dim res_query_bool As Boolean = False

        Try
            If objcn.State = ConnectionState.Open Then

                Dim strquery As String = "DELETE FROM tipi_pagamenti " &
                                         " WHERE id_pagamento=@id_pagamento"
                Dim objcmd As New OleDb.OleDbCommand(strquery, objcn)

                aggiungi_parametro(objcmd, "@id_pagamento", OleDb.OleDbType.Integer, obj.id_pagamento)

                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                Dim result As Integer = objcmd.ExecuteNonQuery
                objcmd = Nothing
                ' Deleting a missing id affects 0 rows, so it returns False with no message.
                If result = 1 Then res_query_bool = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            res_query_bool = False
            MsgBox(ex.Message & " - elimina_record_tabella_tipi_pagamento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return res_query_bool
    End Function

    ''' <summary>
    ''' Returns every payment type with only id_pagamento and descrizione_pagamento filled in; the
    ''' instalment fields keep their defaults, so callers needing them must call
    ''' dettagli_record_tabella_tipi_pagamento.
    ''' </summary>
    Public Function elenco_record_tabella_tipi_pagamento() As List(Of model_tipi_pagamenti)
        Dim objs As List(Of model_tipi_pagamenti) = Nothing

        Try
            If objcn.State = ConnectionState.Open Then
                Dim strquery As String

                ' With no WHERE or ORDER BY, all rows come back in whatever order the provider
                ' returns them.
                strquery = "SELECT id_pagamento,descrizione_pagamento FROM tipi_pagamenti "

                Dim objcmd As New OleDb.OleDbCommand()

                objcmd.CommandText = strquery
                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                objcmd.Connection = objcn

                Dim objdr As OleDb.OleDbDataReader = objcmd.ExecuteReader()

                objcmd = Nothing

                ' The list is created before reading, so an empty table gives an empty list, while
                ' a closed connection or an error gives Nothing.
                objs = New List(Of model_tipi_pagamenti)

                If objdr.HasRows Then
                    Do While objdr.Read()
                        Dim obj As New model_tipi_pagamenti()

                        With obj
                            ' id_pagamento is assigned straight from the reader, so it relies on
                            ' the column never being null.
                            .id_pagamento = objdr("id_pagamento")
                            .descrizione_pagamento = objdr("descrizione_pagamento").ToString
                        End With
                        objs.Add(obj)
                        obj = Nothing
                    Loop
                End If
                objdr.Close()
                objdr = Nothing
                ' Returns from inside the Try after closing the reader; the final Return is
                ' reached only on the closed-connection and error paths.
                Return objs
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_tipi_pagamento", MsgBoxStyle.Critical, "DrateZo")
            objs = Nothing
        End Try
        Return objs
    End Function

    ''' <summary>
    ''' Loads the full record for obj.id_pagamento into a new object; obj itself is not changed, and
    ''' Nothing is returned when no row matches.
    ''' </summary>
    Public Function dettagli_record_tabella_tipi_pagamento(obj As model_tipi_pagamenti) As model_tipi_pagamenti
        Dim res_obj As model_tipi_pagamenti = Nothing
        Dim objdr As OleDb.OleDbDataReader = Nothing

        Try
            If objcn.State = ConnectionState.Open Then
                Dim strquery As String

                ' Reads the same columns the insert writes, so a new column must be added to the
                ' insert, update and this select together.
                strquery = "SELECT id_pagamento,descrizione_pagamento,g1,r1,f1,g2,r2,f2,g3,r3,f3,g4,r4,f4," &
                "g5,r5,f5,g6,r6,f6,dsfe1 FROM tipi_pagamenti " &
                " WHERE id_pagamento=@id_pagamento"

                Dim objcmd As New OleDb.OleDbCommand(strquery, objcn)

                aggiungi_parametro(objcmd, "@id_pagamento", OleDb.OleDbType.Integer, obj.id_pagamento)
                ' Assigning the connection again has no effect, because the constructor already
                ' set objcn.
                objcmd.Connection = objcn
                If IsNothing(objTr) = False Then objcmd.Transaction = objTr

                objdr = objcmd.ExecuteReader()

                objcmd = Nothing

                ' Only the first row is read; id_pagamento is treated as unique, which the insert
                ' check with verifica_indice supports.
                If objdr.HasRows Then
                    objdr.Read()

                    res_obj = New model_tipi_pagamenti()

                    With res_obj
                        .id_pagamento = objdr("id_pagamento")
                        .descrizione_pagamento = objdr("descrizione_pagamento").ToString

                        ' IsNumeric is False for DBNull, so a null day count or instalment becomes
                        ' 0. For example, a row with g1 null and r1 = 50 loads as giorni1 = 0,
                        ' rata1 = 50.
                        If IsNumeric(objdr("g1")) = True Then
                            .giorni1 = objdr("g1")
                        Else
                            .giorni1 = 0
                        End If

                        If IsNumeric(objdr("r1")) = True Then
                            .rata1 = objdr("r1")
                        Else
                            .rata1 = 0
                        End If

                        ' The fine_mese flags are assigned without a null check, unlike the
                        ' numeric columns beside them.
                        .fine_mese1 = objdr("f1")

                        If IsNumeric(objdr("g2")) = True Then
                            .giorni2 = objdr("g2")
                        Else
                            .giorni2 = 0
                        End If

                        If IsNumeric(objdr("r2")) = True Then
                            .rata2 = objdr("r2")
                        Else
                            .rata2 = 0
                        End If

                        .fine_mese2 = objdr("f2")

                        If IsNumeric(objdr("g3")) = True Then
                            .giorni3 = objdr("g3")
                        Else
                            .giorni3 = 0
                        End If

                        If IsNumeric(objdr("r3")) = True Then
                            .rata3 = objdr("r3")
                        Else
                            .rata3 = 0
                        End If

                        .fine_mese3 = objdr("f3")

                        If IsNumeric(objdr("g4")) = True Then
                            .giorni4 = objdr("g4")
                        Else
                            .giorni4 = 0
                        End If

                        If IsNumeric(objdr("r4")) = True Then
                            .rata4 = objdr("r4")
                        Else
                            .rata4 = 0
                        End If

                        .fine_mese4 = objdr("f4")

                        If IsNumeric(objdr("g5")) = True Then
                            .giorni5 = objdr("g5")
                        Else
                            .giorni5 = 0
                        End If

                        If IsNumeric(objdr("r5")) = True Then
                            .rata5 = objdr("r5")
                        Else
                            .rata5 = 0
                        End If

                        .fine_mese5 = objdr("f5")

                        If IsNumeric(objdr("g6")) = True Then
                            .giorni6 = objdr("g6")
                        Else
                            .giorni6 = 0
                        End If

                        If IsNumeric(objdr("r6")) = True Then
                            .rata6 = objdr("r6")
                        Else
                            .rata6 = 0
                        End If

                        .fine_mese6 = objdr("f6")

                        ' DBNull.ToString gives an empty string, so a null dsfe1 loads as ""
                        ' rather than Nothing.
                        .descrizione_pagamento_fe = objdr("dsfe1").ToString
                    End With
                End If
                objdr.Close()
                objdr = Nothing
                Return res_obj
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' On error the reader may still be open; it is closed here so the shared connection is
            ' not left with an open reader.
            If objdr IsNot Nothing AndAlso Not objdr.IsClosed Then objdr.Close()
            MsgBox(ex.Message & " - dettagli_record_tabella_tipi_pagamento", MsgBoxStyle.Critical, "DrateZo")
            res_obj = Nothing
        End Try
        Return res_obj
    End Function
#End Region

#Region "tabella aliquote iva"
    ''' <summary>
    ''' Inserts a VAT rate with the same steps as the payment-type insert: -1 id rejected,
    ''' verifica_indice check, positional parameters, one-row success.
    ''' </summary>
    Public Function inserimento_record_tabella_aliquote_iva(obj As model_aliquote_iva) As Boolean
        Dim res_query_bool As Boolean = False

        Try
            If obj.id_iva = -1 Then
                function_dll.msg_Errore_contatore()
                Exit Function
            End If

            If objcn.State = ConnectionState.Open Then

                If verifica_indice("aliquote_iva", "id_iva", "", obj.id_iva, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If

                ' The nascondi column is not in the column list, so a new rate gets the column's
                ' default value for it.
                Dim strquery As String = "INSERT INTO aliquote_iva " &
                "(id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) " &
                "VALUES (@id_iva,@codice_iva,@iva,@descrizione_iva,@pred,@reparto,@dit)"
                Dim objcmd As New OleDb.OleDbCommand(strquery, objcn)

                ' Parameter order must match the VALUES list, because OleDb binds by position.
                aggiungi_parametro(objcmd, "@id_iva", OleDb.OleDbType.Integer, obj.id_iva)
                aggiungi_parametro(objcmd, "@codice_iva", OleDb.OleDbType.VarChar, obj.codice_iva & "")
                aggiungi_parametro(objcmd, "@iva", OleDb.OleDbType.Double, obj.iva)
                aggiungi_parametro(objcmd, "@descrizione_iva", OleDb.OleDbType.VarChar, obj.descrizione_iva & "")
                ' The pred column stores obj.predefinita and dit stores
                ' obj.dichiarazione_dintendo; the update uses the same mapping.
                aggiungi_parametro(objcmd, "@pred", OleDb.OleDbType.Boolean, obj.predefinita)
                aggiungi_parametro(objcmd, "@reparto", OleDb.OleDbType.VarChar, obj.reparto & "")
                aggiungi_parametro(objcmd, "@dit", OleDb.OleDbType.Boolean, obj.dichiarazione_dintendo)

                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                Dim result As Integer = objcmd.ExecuteNonQuery
                objcmd = Nothing
                If result = 1 Then res_query_bool = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            res_query_bool = False
            MsgBox(ex.Message & " - inserimento_record_tabella_aliquote_iva", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return res_query_bool
    End Function

    ''' <summary>
    ''' Overwrites every editable column of the VAT rate selected by id_iva; nascondi is left
    ''' untouched, so updating a hidden rate keeps it hidden.
    ''' </summary>
    Public Function aggiornamento_record_tabella_aliquote_iva(obj As model_aliquote_iva) As Boolean
        Dim res_query_bool As Boolean = False

        Try
            If objcn.State = ConnectionState.Open Then

                Dim strquery As String = "UPDATE aliquote_iva SET " &
                "codice_iva=@codice_iva,iva=@iva,descrizione_iva=@descrizione_iva,pred=@pred,reparto=@reparto,dit=@dit" &
                " WHERE id_iva=@id_iva"
                Dim objcmd As New OleDb.OleDbCommand(strquery, objcn)

                aggiungi_parametro(objcmd, "@codice_iva", OleDb.OleDbType.VarChar, obj.codice_iva & "")
                aggiungi_parametro(objcmd, "@iva", OleDb.OleDbType.Double, obj.iva)
                aggiungi_parametro(objcmd, "@descrizione_iva", OleDb.OleDbType.VarChar, obj.descrizione_iva & "")
                aggiungi_parametro(objcmd, "@pred", OleDb.OleDbType.Boolean, obj.predefinita)
                aggiungi_parametro(objcmd, "@reparto", OleDb.OleDbType.VarChar, obj.reparto & "")
                aggiungi_parametro(objcmd, "@dit", OleDb.OleDbType.Boolean, obj.dichiarazione_dintendo)
                ' @id_iva is added last to match the WHERE placeholder, which follows all SET
                ' placeholders.
                aggiungi_parametro(objcmd, "@id_iva", OleDb.OleDbType.Integer, obj.id_iva)

                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                Dim result As Integer = objcmd.ExecuteNonQuery
                objcmd = Nothing
                ' A missing id_iva affects 0 rows and returns False.
                If result = 1 Then res_query_bool = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            res_query_bool = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_aliquote_iva", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return res_query_bool
    End Function

    ''' <summary>
    ''' Despite the delete name, the row stays in aliquote_iva: it is flagged as hidden instead of
    ''' removed.
    ''' </summary>
    Public Function elimina_record_tabella_aliquote_iva(obj As model_aliquote_iva) As Boolean
        Dim res_query_bool As Boolean = False

        Try
            If objcn.State = ConnectionState.Open Then

                ' Clearing pred in the same statement ensures a hidden rate is never left marked
                ' as the default.
                Dim strquery As String = "UPDATE aliquote_iva" &
                                         " SET nascondi=true,pred=false WHERE id_iva=@id_iva"
                Dim objcmd As New OleDb.OleDbCommand(strquery, objcn)

                aggiungi_parametro(objcmd, "@id_iva", OleDb.OleDbType.Integer, obj.id_iva)

                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                Dim result As Integer = objcmd.ExecuteNonQuery
                objcmd = Nothing
                ' Returns True when the one matching row was flagged, even if it was already
                ' hidden, because the row still counts as affected.
                If result = 1 Then res_query_bool = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            res_query_bool = False
            MsgBox(ex.Message & " - elimina_record_tabella_aliquote_iva", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return res_query_bool
    End Function
#End Region

End Class
