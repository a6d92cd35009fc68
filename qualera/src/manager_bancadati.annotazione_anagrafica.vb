' Inserts, updates, deletes and lists rows of the annotazioni_documenti table, mapping them to and
' from model_annotazioni_anagrafica. The write methods return True only when the database reports
' exactly one affected row. They return False on a closed connection, a failed pre-check or any
' exception, after showing a message. All commands run on the shared connection objcn and join
' objTr when a transaction exists, so writes made inside a caller's transaction stand or fall with
' it.
Partial Public Class manager_bancadati

    Inherits Database

    ''' <summary>
    ''' The caller supplies the id; nothing here generates it. A value of -1 is treated as a failed
    ''' counter, so a message is shown and nothing is inserted.
    ''' </summary>
    Public Function inserimento_record_tabella_annotazione_anagrafica(ByVal obj As model_annotazioni_anagrafica) As Boolean

        inserimento_record_tabella_annotazione_anagrafica = False

        Try

            If obj.id_annotazione = -1 Then

                function_dll.msg_Errore_contatore()
                Exit Function

            End If

            If objcn.State = ConnectionState.Open Then

                ' Before inserting, verifica_indice is called with the table, the id column and
                ' this id on the same connection and transaction. When it returns False, the
                ' insert is abandoned and the function returns False.
                If verifica_indice("annotazioni_documenti", "id_annotazione", "", obj.id_annotazione, 0, objcn, objTr) = False Then
                    function_dll.msg_Errore_indice()
                    Exit Function
                End If

                Dim sql As String = "INSERT INTO annotazioni_documenti (id_annotazione,descrizione_annotazione) VALUES (@id_annotazione,@descrizione_annotazione)"

                Dim objcmd As New OleDb.OleDbCommand(sql, objcn)

                ' OleDb binds parameters by position, so they are added in the same order as the
                ' placeholders in the VALUES list.
                aggiungi_parametro(objcmd, "@id_annotazione", OleDb.OleDbType.Integer, obj.id_annotazione)
                ' A null description becomes an empty string through the & "" concatenation.
                aggiungi_parametro(objcmd, "@descrizione_annotazione", OleDb.OleDbType.LongVarChar, obj.descrizione_annotazione & "")

                If IsNothing(objTr) = False Then objcmd.Transaction = objTr

                Dim numero_letto = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                ' Only exactly one affected row counts as success; any other count leaves the
                ' result False.
                If numero_letto = 1 Then inserimento_record_tabella_annotazione_anagrafica = True

            Else

                function_dll.msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            ' Resetting the function-name variable is what makes Exit Function return False.
            inserimento_record_tabella_annotazione_anagrafica = False
            MsgBox(ex.Message + " - inserimento_record_tabella_annotazione_anagrafica", MsgBoxStyle.Critical, "DrateZo")
            Exit Function
        End Try

        Return inserimento_record_tabella_annotazione_anagrafica

    End Function

    Public Function aggiornamento_record_tabella_annotazione_anagrafica(ByVal obj As model_annotazioni_anagrafica) As Boolean

        aggiornamento_record_tabella_annotazione_anagrafica = False

        Try

            If objcn.State = ConnectionState.Open Then

                ' OleDb binds these parameters by position, not by name. The description is
                ' therefore added first and the id second, matching the order of the placeholders
                ' in the SQL.
                Dim sql As String = "UPDATE annotazioni_documenti SET descrizione_annotazione=@descrizione_causale WHERE id_annotazione=@id_annotazione"

                Dim objcmd As New OleDb.OleDbCommand(sql, objcn)

                aggiungi_parametro(objcmd, "@descrizione_annotazione", OleDb.OleDbType.LongVarChar, obj.descrizione_annotazione & "")
                aggiungi_parametro(objcmd, "@id_annotazione", OleDb.OleDbType.Integer, obj.id_annotazione)

                If IsNothing(objTr) = False Then objcmd.Transaction = objTr

                Dim numero_letto = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                ' An id that matches no row affects zero rows, so updating a missing annotation
                ' returns False instead of raising an error.
                If numero_letto = 1 Then aggiornamento_record_tabella_annotazione_anagrafica = True

            Else

                function_dll.msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            aggiornamento_record_tabella_annotazione_anagrafica = False
            MsgBox(ex.Message + " - aggiornamento_record_tabella_annotazione_anagrafica", MsgBoxStyle.Critical, "DrateZo")
            Exit Function
        End Try

        Return aggiornamento_record_tabella_annotazione_anagrafica

    End Function

    Public Function elimina_record_tabella_annotazione_anagrafica(ByVal obj As model_annotazioni_anagrafica) As Boolean

        elimina_record_tabella_annotazione_anagrafica = False

        Try

            If objcn.State = ConnectionState.Open Then

                Dim sql As String = "DELETE FROM annotazioni_documenti " & _
                                    " WHERE id_annotazione=@id_annotazione"

                Dim objcmd As New OleDb.OleDbCommand(sql, objcn)

                aggiungi_parametro(objcmd, "@id_annotazione", OleDb.OleDbType.Integer, obj.id_annotazione)
                If IsNothing(objTr) = False Then objcmd.Transaction = objTr

                Dim numero_letto = objcmd.ExecuteNonQuery()
                objcmd = Nothing

                ' Deleting an id that does not exist also affects zero rows and returns False.
                If numero_letto = 1 Then elimina_record_tabella_annotazione_anagrafica = True

            Else

                function_dll.msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            elimina_record_tabella_annotazione_anagrafica = False
            MsgBox(ex.Message + " - elimina_record_tabella_annotazione_anagrafica", MsgBoxStyle.Critical, "DrateZo")
            Exit Function
        End Try

        Return elimina_record_tabella_annotazione_anagrafica

    End Function

    ''' <summary>
    ''' Lists every annotation with no filter and no ordering. An empty table gives an empty list,
    ''' while a closed connection or an exception gives Nothing.
    ''' </summary>
    Public Function elenco_record_tabella_annotazione_anagrafica() As List(Of model_annotazioni_anagrafica)

        Dim obj_collection As List(Of model_annotazioni_anagrafica) = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                ' String sql di selezione
                Dim sql As String = "SELECT id_annotazione,descrizione_annotazione FROM annotazioni_documenti "

                Dim objcmd As New OleDb.OleDbCommand()
                objcmd.CommandText = sql
                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                objcmd.Connection = objcn
                Dim objdr = objcmd.ExecuteReader()
                objcmd = Nothing

                obj_collection = New List(Of model_annotazioni_anagrafica)

                If objdr.HasRows Then
                    While objdr.Read()

                        Dim obj As New model_annotazioni_anagrafica

                        With obj

                            .id_annotazione = objdr("id_annotazione")
                            ' ToString turns a null description into an empty string.
                            .descrizione_annotazione = objdr("descrizione_annotazione").ToString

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
            MsgBox(ex.Message + " - elenco_record_tabella_annotazione_anagrafica", MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try

        Return Nothing

    End Function

End Class
