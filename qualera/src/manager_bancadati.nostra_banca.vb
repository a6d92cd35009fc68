' Writes and reads rows of the banca table as model_nostrebanche objects over the shared
' connection objcn, enlisting each command in objTr when a transaction exists. Writes report
' success only when exactly one row is affected, and return False otherwise, including after any
' exception. The list method also computes each bank's balance as the sum of entrate minus the sum
' of uscite over riepilogo_scadenza_pagamento_documenti rows linked through fkbanca. The
' single-row lookup returns the bank's own fields without that balance.
Partial Public Class manager_bancadati

    Inherits Database

    Public Function inserimento_record_tabella_nostra_banca(ByVal obj As model_nostrebanche) As Boolean

        inserimento_record_tabella_nostra_banca = False

        Try

            ' An id of -1 means the caller's counter failed, so a message is shown and the insert
            ' stops with False.
            If obj.id_banca = -1 Then

                function_dll.msg_Errore_contatore()
                Exit Function

            End If

            If objcn.State = ConnectionState.Open Then

                ' Before inserting, verifica_indice is called on banca/id_banca with this id. When
                ' it returns False, the method shows an index error and returns False.
                If verifica_indice("banca", "id_banca", "", obj.id_banca, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If

                Dim sql As String = "INSERT INTO banca (id_banca,descrizione_banca,iban,bic) VALUES (@id_banca,@descrizione_banca,@iban,@bic)"

                Dim objcmd As New OleDb.OleDbCommand(sql, objcn)

                ' Parameters are added in the same order as the column list (id, description,
                ' iban, bic) because OleDb matches them by position. A null text field becomes an
                ' empty string through & "".
                aggiungi_parametro(objcmd, "@id_banca", OleDb.OleDbType.Integer, obj.id_banca)
                aggiungi_parametro(objcmd, "@descrizione_banca", OleDb.OleDbType.VarChar, obj.descrizione_banca & "")
                aggiungi_parametro(objcmd, "@iban", OleDb.OleDbType.VarChar, obj.iban & "")
                aggiungi_parametro(objcmd, "@bic", OleDb.OleDbType.VarChar, obj.bic & "")

                If IsNothing(objTr) = False Then objcmd.Transaction = objTr

                Dim numero_letto = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                If numero_letto = 1 Then inserimento_record_tabella_nostra_banca = True

            Else

                function_dll.msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            inserimento_record_tabella_nostra_banca = False
            MsgBox(ex.Message + " - inserimento_record_tabella_nostra_banca", MsgBoxStyle.Critical, "DrateZo")
            Exit Function
        End Try

        Return inserimento_record_tabella_nostra_banca

    End Function

    Public Function aggiornamento_record_tabella_nostra_banca(ByVal obj As model_nostrebanche) As Boolean

        aggiornamento_record_tabella_nostra_banca = False

        Try

            If objcn.State = ConnectionState.Open Then

                Dim sql As String = "UPDATE banca SET descrizione_banca=@descrizione_banca,iban=@iban,bic=@bic WHERE id_banca=@id_banca"

                Dim objcmd As New OleDb.OleDbCommand(sql, objcn)

                ' The three SET values come first and the id comes last, following the placeholder
                ' order in the SQL, since OleDb binds by position.
                aggiungi_parametro(objcmd, "@descrizione_banca", OleDb.OleDbType.VarChar, obj.descrizione_banca & "")
                aggiungi_parametro(objcmd, "@iban", OleDb.OleDbType.VarChar, obj.iban & "")
                aggiungi_parametro(objcmd, "@bic", OleDb.OleDbType.VarChar, obj.bic & "")
                aggiungi_parametro(objcmd, "@id_banca", OleDb.OleDbType.Integer, obj.id_banca)

                If IsNothing(objTr) = False Then objcmd.Transaction = objTr

                Dim numero_letto = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                ' A missing id affects zero rows, so the update returns False without raising an
                ' error.
                If numero_letto = 1 Then aggiornamento_record_tabella_nostra_banca = True

            Else

                function_dll.msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            aggiornamento_record_tabella_nostra_banca = False
            MsgBox(ex.Message + " - aggiornamento_record_tabella_nostra_banca", MsgBoxStyle.Critical, "DrateZo")
            Exit Function
        End Try

        Return aggiornamento_record_tabella_nostra_banca

    End Function

    Public Function elimina_record_tabella_nostra_banca(ByVal obj As model_nostrebanche) As Boolean

        elimina_record_tabella_nostra_banca = False

        Try

            If objcn.State = ConnectionState.Open Then

                Dim sql As String = "DELETE FROM banca " & _
                                    " WHERE id_banca=@id_banca"

                Dim objcmd As New OleDb.OleDbCommand(sql, objcn)

                aggiungi_parametro(objcmd, "@id_banca", OleDb.OleDbType.Integer, obj.id_banca)
                If IsNothing(objTr) = False Then objcmd.Transaction = objTr

                Dim numero_letto = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                ' Only one deleted row counts as success; a missing id returns False.
                If numero_letto = 1 Then elimina_record_tabella_nostra_banca = True

            Else

                function_dll.msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            elimina_record_tabella_nostra_banca = False
            MsgBox(ex.Message + " - elimina_record_tabella_nostra_banca", MsgBoxStyle.Critical, "DrateZo")
            Exit Function
        End Try

        Return elimina_record_tabella_nostra_banca

    End Function

    ''' <summary>
    ''' Returns one entry per bank, since the GROUP BY collapses the joined payment rows into each
    ''' bank's totals. Banks with no linked rows still appear because of the LEFT JOIN. An empty
    ''' table gives an empty list; a closed connection or an exception gives Nothing.
    ''' </summary>
    Public Function elenco_record_tabella_nostra_banca() As List(Of model_nostrebanche)

        Dim obj_collection As List(Of model_nostrebanche) = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                ' String sql di selezione
                Dim sql As String = "SELECT id_banca,descrizione_banca,iban,bic,SUM(entrate) - SUM(uscite) AS tot FROM banca " &
                                    " LEFT JOIN riepilogo_scadenza_pagamento_documenti ON banca.id_banca=riepilogo_scadenza_pagamento_documenti.fkbanca" &
                                    " GROUP BY id_banca,descrizione_banca,iban,bic"

                Dim objcmd As New OleDb.OleDbCommand()
                objcmd.CommandText = sql
                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                objcmd.Connection = objcn
                Dim objdr = objcmd.ExecuteReader()
                objcmd = Nothing

                obj_collection = New List(Of model_nostrebanche)

                If objdr.HasRows Then
                    While objdr.Read()

                        Dim obj As New model_nostrebanche

                        With obj

                            .id_banca = objdr("id_banca")
                            .descrizione_banca = objdr("descrizione_banca").ToString
                            .iban = objdr("iban").ToString
                            .bic = objdr("bic").ToString

                            ' A bank with no linked rows gets NULL sums from the LEFT JOIN, which
                            ' fails IsNumeric, so its balance becomes 0. For example, two linked
                            ' rows with entrate 500, uscite 0 and entrate 200, uscite 100 give 700
                            ' - 100 = 600.
                            If IsNumeric(objdr("tot")) Then
                                .saldo_banca = objdr("tot")
                            Else
                                .saldo_banca = 0
                            End If

                        End With

                        obj_collection.Add(obj)

                    End While
                End If

                objdr.Close()
                objdr = Nothing

                Return obj_collection

            Else

                function_dll.msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            MsgBox(ex.Message + " - elenco_record_tabella_nostra_banca", MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Fetches one bank by id_banca without computing the balance, so saldo_banca keeps whatever
    ''' value a new model holds. Returns Nothing when the id is not found.
    ''' </summary>
    Public Function dettagli_record_tabella_nostra_banca(ByVal obj As model_nostrebanche) As model_nostrebanche

        Dim obj_item As model_nostrebanche = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                ' String sql di selezione
                Dim sql As String = "SELECT id_banca,descrizione_banca,iban,bic FROM banca " & _
                                    " WHERE id_banca=@id_banca"

                Dim objcmd As New OleDb.OleDbCommand(sql, objcn)

                aggiungi_parametro(objcmd, "@id_banca", OleDb.OleDbType.Integer, obj.id_banca)

                objcmd.Connection = objcn
                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                Dim objdr = objcmd.ExecuteReader()
                objcmd = Nothing

                If objdr.HasRows Then

                    objdr.Read()

                    Dim obj_ As New model_nostrebanche

                    With obj_

                        .id_banca = objdr("id_banca")
                        .descrizione_banca = objdr("descrizione_banca").ToString
                        .iban = objdr("iban").ToString
                        .bic = objdr("bic").ToString

                    End With

                    obj_item = obj_

                End If

                objdr.Close()
                objdr = Nothing

            Else

                function_dll.msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            MsgBox(ex.Message + " - dettagli_record_tabella_nostra_banca", MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try

        ' obj_item stays Nothing when the id matched no row or the connection was closed.
        Return obj_item

    End Function

End Class
