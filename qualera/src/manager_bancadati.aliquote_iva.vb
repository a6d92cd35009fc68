' Reads VAT rate rows from the aliquote_iva table through the shared OleDb connection objcn and
' turns each row into a model_aliquote_iva. One method lists every row whose nascondi flag is
' false. The others fetch a single row by id, by code, by rate value, or the row marked pred.
' Every method first checks that objcn is open and enlists its command in objTr when a transaction
' exists. On any exception it shows a message box and returns Nothing, so callers must handle a
' Nothing result. The code and rate lookups skip hidden rows; the id and default lookups include
' them.
Partial Public Class manager_bancadati

    Inherits Database

    ''' <summary>
    ''' Builds a fresh list from every visible row. A table with no visible rows gives an empty
    ''' list, while a closed connection or an exception gives Nothing, so callers must tell these
    ''' cases apart.
    ''' </summary>
    Public Function elenco_record_tabella_aliquote_iva() As List(Of model_aliquote_iva)

        Dim obj_collection As List(Of model_aliquote_iva) = Nothing

        Try

            ' Every query here runs on the connection the class holds. When that connection is not
            ' open, the user is told and the method falls through to the final Return Nothing.
            If objcn.State = ConnectionState.Open Then

                ' String sql di selezione
                Dim sql As String = "SELECT id_iva,codice_iva,iva,descrizione_iva,pred,reparto FROM aliquote_iva WHERE nascondi=false"

                Dim objcmd As New OleDb.OleDbCommand()
                objcmd.CommandText = sql
                ' ADO.NET requires a command on a connection with a pending transaction to carry
                ' that transaction, or execution throws. So the command joins objTr whenever one
                ' exists, and the read also sees the transaction's uncommitted writes.
                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                objcmd.Connection = objcn
                Dim objdr = objcmd.ExecuteReader()
                objcmd = Nothing

                obj_collection = New List(Of model_aliquote_iva)

                If objdr.HasRows Then
                    While objdr.Read()

                        Dim obj As New model_aliquote_iva

                        With obj

                            .id_iva = objdr("id_iva")
                            ' Text columns go through ToString, so a database null becomes an
                            ' empty string; the id, rate and pred columns are assigned exactly as
                            ' read.
                            .codice_iva = objdr("codice_iva").ToString
                            .iva = objdr("iva")
                            .descrizione_iva = objdr("descrizione_iva").ToString
                            .predefinita = objdr("pred")
                            .reparto = objdr("reparto").ToString

                        End With

                        obj_collection.Add(obj)

                    End While
                End If

                ' Closing the reader frees the shared connection for whatever command the caller
                ' issues next.
                objdr.Close()
                objdr = Nothing

                Return obj_collection

            Else

                function_dll.msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            MsgBox(ex.Message + " - elenco_record_tabella_aliquote_iva", MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try

        Return Nothing

    End Function

    ''' <summary>
    ''' Looks up one rate by id_iva, hidden rows included, and also fills dichiarazione_dintendo
    ''' from the dit column, which the list method leaves unset. Returns Nothing when no row
    ''' matches.
    ''' </summary>
    Public Function dettagli_record_tabella_aliquote_iva(ByVal obj As model_aliquote_iva) As model_aliquote_iva

        Dim obj_item As model_aliquote_iva = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                ' String sql di selezione
                Dim sql As String = "SELECT id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit FROM aliquote_iva " &
                                    " WHERE id_iva=@id_iva"

                Dim objcmd As New OleDb.OleDbCommand(sql, objcn)

                aggiungi_parametro(objcmd, "@id_iva", OleDb.OleDbType.Integer, obj.id_iva)

                objcmd.Connection = objcn
                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                Dim objdr = objcmd.ExecuteReader()
                objcmd = Nothing

                If objdr.HasRows Then

                    ' Only the first returned row is read; any further rows are ignored.
                    objdr.Read()

                    Dim obj_ As New model_aliquote_iva

                    With obj_

                        .id_iva = objdr("id_iva")
                        .codice_iva = objdr("codice_iva").ToString
                        .iva = objdr("iva")
                        .descrizione_iva = objdr("descrizione_iva").ToString
                        .predefinita = objdr("pred")
                        .reparto = objdr("reparto").ToString
                        .dichiarazione_dintendo = objdr("dit")

                    End With

                    obj_item = obj_

                End If

                objdr.Close()
                objdr = Nothing

            Else

                function_dll.msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            MsgBox(ex.Message + " - dettagli_record_tabella_aliquote_iva", MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try

        Return obj_item

    End Function

    ''' <summary>
    ''' Uses the same mapping as the id lookup but matches codice_iva and skips hidden rows. A null
    ''' code on the input is sent as an empty string because of the &amp; "" concatenation.
    ''' </summary>
    Public Function dettagli_record_tabella_Codicealiquote_iva(ByVal obj As model_aliquote_iva) As model_aliquote_iva

        Dim obj_item As model_aliquote_iva = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                ' String sql di selezione
                Dim sql As String = "SELECT id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit FROM aliquote_iva " &
                                    " WHERE codice_iva=@codice_iva AND nascondi=false"

                Dim objcmd As New OleDb.OleDbCommand(sql, objcn)

                ' The parameter is typed VarChar, so the match follows the database's own text
                ' comparison rules.
                aggiungi_parametro(objcmd, "@codice_iva", OleDb.OleDbType.VarChar, obj.codice_iva & "")

                objcmd.Connection = objcn
                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                Dim objdr = objcmd.ExecuteReader()
                objcmd = Nothing

                If objdr.HasRows Then

                    objdr.Read()

                    Dim obj_ As New model_aliquote_iva

                    With obj_

                        .id_iva = objdr("id_iva")
                        .codice_iva = objdr("codice_iva").ToString
                        .iva = objdr("iva")
                        .descrizione_iva = objdr("descrizione_iva").ToString
                        .predefinita = objdr("pred")
                        .reparto = objdr("reparto").ToString
                        .dichiarazione_dintendo = objdr("dit")

                    End With

                    obj_item = obj_

                End If

                objdr.Close()
                objdr = Nothing

            Else

                function_dll.msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            MsgBox(ex.Message + " - dettagli_record_tabella_Codicealiquote_iva", MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try

        Return obj_item

    End Function

    ''' <summary>
    ''' Matches the rate value obj.iva among visible rows, passing it as an Integer parameter. When
    ''' several visible rows share a rate, the query has no ORDER BY, so the database decides which
    ''' row comes first.
    ''' </summary>
    Public Function dettagli_record_tabella_Ivaaliquote_iva(ByVal obj As model_aliquote_iva) As model_aliquote_iva

        Dim obj_item As model_aliquote_iva = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                ' String sql di selezione
                Dim sql As String = "SELECT id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit FROM aliquote_iva " &
                                    " WHERE iva=@iva AND nascondi=false"

                Dim objcmd As New OleDb.OleDbCommand(sql, objcn)

                aggiungi_parametro(objcmd, "@iva", OleDb.OleDbType.Integer, obj.iva)

                objcmd.Connection = objcn
                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                Dim objdr = objcmd.ExecuteReader()
                objcmd = Nothing

                If objdr.HasRows Then

                    objdr.Read()

                    Dim obj_ As New model_aliquote_iva

                    With obj_

                        .id_iva = objdr("id_iva")
                        .codice_iva = objdr("codice_iva").ToString
                        .iva = objdr("iva")
                        .descrizione_iva = objdr("descrizione_iva").ToString
                        .predefinita = objdr("pred")
                        .reparto = objdr("reparto").ToString
                        .dichiarazione_dintendo = objdr("dit")

                    End With

                    obj_item = obj_

                End If

                objdr.Close()
                objdr = Nothing

            Else

                function_dll.msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            MsgBox(ex.Message + " - dettagli_record_tabella_Ivaaliquote_iva", MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try

        Return obj_item

    End Function

    ''' <summary>
    ''' Returns the row flagged pred, whether hidden or not. If several rows carry the flag, only
    ''' the first one read is used.
    ''' </summary>
    Public Function dettagli_record_tabella_aliquote_iva_predefinito() As model_aliquote_iva

        Dim obj_item As model_aliquote_iva = Nothing

        Try

            If objcn.State = ConnectionState.Open Then

                ' String sql di selezione
                Dim sql As String = "SELECT id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit FROM aliquote_iva " &
                                    " WHERE pred=@pred"

                Dim objcmd As New OleDb.OleDbCommand(sql, objcn)

                ' The flag is passed as a Boolean parameter set to True instead of being written
                ' into the SQL text.
                aggiungi_parametro(objcmd, "@pred", OleDb.OleDbType.Boolean, True)

                objcmd.Connection = objcn
                If IsNothing(objTr) = False Then objcmd.Transaction = objTr
                Dim objdr = objcmd.ExecuteReader()
                objcmd = Nothing

                If objdr.HasRows Then

                    objdr.Read()

                    Dim obj_ As New model_aliquote_iva

                    With obj_

                        .id_iva = objdr("id_iva")
                        .codice_iva = objdr("codice_iva").ToString
                        .iva = objdr("iva")
                        .descrizione_iva = objdr("descrizione_iva").ToString
                        .predefinita = objdr("pred")
                        .reparto = objdr("reparto").ToString
                        .dichiarazione_dintendo = objdr("dit")

                    End With

                    obj_item = obj_

                Else

                    ' When no row is flagged as default, the method returns an empty model rather
                    ' than Nothing. Callers therefore get a non-null object unless the connection
                    ' is closed or an exception occurs.
                    Dim obj_ As New model_aliquote_iva

                    obj_item = obj_

                    obj_ = Nothing

                End If

                objdr.Close()
                objdr = Nothing

            Else

                ' On this path obj_item is still Nothing, so a closed connection returns Nothing.
                function_dll.msg_Errore_connesione_database()

            End If

        Catch ex As Exception
            MsgBox(ex.Message + " - dettagli_record_tabella_aliquote_iva_predefinito", MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try

        Return obj_item

    End Function

End Class
