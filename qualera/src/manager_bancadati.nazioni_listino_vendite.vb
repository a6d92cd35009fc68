' Reads and writes two tables, nazioni and listino_vendite, through the partial manager_bancadati
' class, which inherits Database. Each routine first checks that the shared connection objcn is
' open. It then builds a parameterized OleDb command and enlists it in the shared transaction
' objTr when one exists. Errors are reported with message boxes and are not rethrown. Write
' routines return True only when exactly one row is affected, and read routines turn reader rows
' into model_nazioni or model_listino_vendite objects. Updating a price list can also recompute
' one of nine price columns across the whole articoli table from that list's markup.
Imports ixtelio.function_dll
Imports System.Data.OleDb
Partial Public Class manager_bancadati
    Inherits Database

#Region "TAB NAZIONI"
    '   inserimento record nella tabella
    Public Function inserimento_record_tabella_nazioni(ByVal obj As model_nazioni) As Boolean
        ' The function name doubles as the result variable, so starting at False makes every early
        ' Exit Function below return False.
        inserimento_record_tabella_nazioni = False
        Try
            ' An id of -1 is treated as an unusable counter value: msg_Errore_contatore is called
            ' and no SQL runs.
            If obj.id_nazione = -1 Then
                msg_Errore_contatore()
                Exit Function
            End If
            ' Every routine in this file depends on objcn being already open; when it is not, the
            ' routine only calls msg_Errore_connesione_database and returns its default (False or
            ' Nothing).
            If objcn.State = ConnectionState.Open Then
                '   controllo indice 
                If verifica_indice("nazioni", "id_nazione", "", obj.id_nazione, 0, objcn, objTr) = False Then
                    msg_Errore_indice()
                    Exit Function
                End If
                Dim strSQL As String = "INSERT INTO nazioni (id_nazione,denominazione_nazione) VALUES (@id_nazione,@denominazione_nazione)"
                Dim objCmd As New OleDbCommand(strSQL, objcn)
                ' OleDb binds parameters by position, not by name, so the order of these calls
                ' must match the order of the placeholders in strSQL.
                aggiungi_parametro(objCmd, "@id_nazione", OleDbType.Integer, obj.id_nazione)
                ' Concatenating "" turns a Nothing denominazione into an empty string, so the
                ' parameter always carries a string value.
                aggiungi_parametro(objCmd, "@denominazione_nazione", OleDbType.VarChar, obj.denominazione & "")
                ' While a transaction is pending on objcn, OleDb requires each command to carry
                ' it; assigning objTr makes this insert commit or roll back together with the
                ' caller's other work.
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim intnumins As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                ' Success means exactly one row written; any other count leaves the result False
                ' without showing a message.
                If intnumins = 1 Then
                    inserimento_record_tabella_nazioni = True
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            inserimento_record_tabella_nazioni = False
            MsgBox(ex.Message & " - inserimento_record_tabella_nazioni", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return inserimento_record_tabella_nazioni
    End Function
    '   aggiornamento record nella tabella
    Public Function aggiornamento_record_tabella_nazioni(ByVal obj As model_nazioni) As Boolean
        aggiornamento_record_tabella_nazioni = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim strSQL As String = "UPDATE nazioni SET denominazione_nazione=@denominazione_nazione WHERE id_nazione=@id_nazione"
                Dim objCmd As New OleDbCommand(strSQL, objcn)
                ' denominazione is added before id_nazione because SET precedes WHERE in the
                ' statement, and positional binding depends on that order.
                aggiungi_parametro(objCmd, "@denominazione_nazione", OleDbType.VarChar, obj.denominazione & "")
                aggiungi_parametro(objCmd, "@id_nazione", OleDbType.Integer, obj.id_nazione)
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim intnumins As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                ' An id_nazione that does not exist affects zero rows, so the update returns False
                ' silently rather than through a message box.
                If intnumins = 1 Then
                    aggiornamento_record_tabella_nazioni = True
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            aggiornamento_record_tabella_nazioni = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_nazioni", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornamento_record_tabella_nazioni
    End Function
    '   eliminazione record nella tabella 
    Public Function elimina_record_tabella_nazioni(ByVal obj As model_nazioni) As Boolean
        elimina_record_tabella_nazioni = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim strSQL As String = "DELETE FROM nazioni  WHERE id_nazione=@id_nazione"
                Dim objCmd As New OleDbCommand(strSQL, objcn)
                aggiungi_parametro(objCmd, "@id_nazione", OleDbType.Integer, obj.id_nazione)
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim intnumins As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                ' As with the update, deleting an id that is not present affects zero rows and
                ' returns False with no message.
                If intnumins = 1 Then
                    elimina_record_tabella_nazioni = True
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            elimina_record_tabella_nazioni = False
            MsgBox(ex.Message & " - elimina_record_tabella_nazioni", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return elimina_record_tabella_nazioni
    End Function
    '   elenco record tabella
    Public Function elenco_record_tabella_nazioni() As List(Of model_nazioni)
        elenco_record_tabella_nazioni = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim strSQL As String = "SELECT id_nazione,denominazione_nazione FROM nazioni "
                Dim objCmdSelect As New OleDbCommand
                ' Sorting by denominazione_nazione returns the countries in alphabetical order of
                ' their names.
                strSQL &= " ORDER BY denominazione_nazione"
                objCmdSelect.CommandText = strSQL
                If Not IsNothing(objTr) Then objCmdSelect.Transaction = objTr
                objCmdSelect.Connection = objcn
                Dim objReadData As OleDbDataReader = objCmdSelect.ExecuteReader
                objCmdSelect = Nothing
                ' The list is created before reading, so an empty table yields an empty list,
                ' while a closed connection or an exception yields Nothing; callers can tell the
                ' two apart.
                Dim lista As New List(Of model_nazioni)
                If objReadData.HasRows Then
                    While objReadData.Read()
                        Dim obj As New model_nazioni
                        With obj
                            ' id_nazione is taken from the reader value as is, while denominazione
                            ' goes through ToString, which turns a DBNull into an empty string.
                            .id_nazione = objReadData("id_nazione")
                            .denominazione = objReadData("denominazione_nazione").ToString
                        End With
                        lista.Add(obj)
                        obj = Nothing
                    End While
                End If
                ' Closing the reader releases objcn so that the next command on the same
                ' connection can run.
                objReadData.Close()
                objReadData = Nothing
                elenco_record_tabella_nazioni = lista
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_nazioni", MsgBoxStyle.Critical, "DrateZo")
            elenco_record_tabella_nazioni = Nothing
        End Try
        Return elenco_record_tabella_nazioni
    End Function
    '   dettagli record tabella 
    Public Function dettagli_record_tabella_nazioni(ByVal obj As model_nazioni) As model_nazioni
        ' Only obj.id_nazione is read from the argument; a new model_nazioni is returned, not the
        ' one passed in.
        dettagli_record_tabella_nazioni = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim strSelect As String = "SELECT id_nazione,denominazione_nazione FROM nazioni " & _
                " WHERE id_nazione=@id_nazione"
                Dim objCmdSelect As New OleDbCommand
                aggiungi_parametro(objCmdSelect, "@id_nazione", OleDbType.Integer, obj.id_nazione)
                objCmdSelect.Connection = objcn
                objCmdSelect.CommandText = strSelect
                If Not IsNothing(objTr) Then objCmdSelect.Transaction = objTr
                Dim objReadData As OleDbDataReader = objCmdSelect.ExecuteReader
                objCmdSelect = Nothing
                ' At most the first row is read; if the id is absent the result stays Nothing, the
                ' same value returned on error.
                If objReadData.HasRows Then
                    objReadData.Read()
                    Dim obj1 As New model_nazioni
                    With obj1
                        .id_nazione = objReadData("id_nazione")
                        .denominazione = objReadData("denominazione_nazione").ToString
                    End With
                    dettagli_record_tabella_nazioni = obj1
                    obj1 = Nothing
                End If
                objReadData.Close()
                objReadData = Nothing
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_nazioni", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_nazioni = Nothing
        End Try
        Return dettagli_record_tabella_nazioni
    End Function
#End Region

#Region "TAB LISTINO_VENDITE"

    '   aggiornamento record nella tabella
    Public Function aggiornamento_record_tabella_listino_vendite(ByVal obj As model_listino_vendite) As Boolean
        ' Changes only the list's own row; articoli prices stay as they are, unlike
        ' aggiornamento_record_tabella_articoli_listino_vendite below.
        aggiornamento_record_tabella_listino_vendite = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim strSQL As String = "UPDATE listino_vendite" & _
                " SET descrizione_listino=@descrizione_listino," & _
                "ricarico=@ricarico WHERE id_listino=@id_listino"
                Dim objCmd As New OleDbCommand(strSQL, objcn)
                aggiungi_parametro(objCmd, "@descrizione_listino", OleDbType.VarChar, obj.descrizione_listino & "")
                ' Parameters follow the placeholder order (description, markup, then the WHERE
                ' key), since OleDb binds by position.
                aggiungi_parametro(objCmd, "@ricarico", OleDbType.Double, obj.ricarico)
                aggiungi_parametro(objCmd, "@id_listino", OleDbType.Integer, obj.id_listino)
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim intnumins As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                If intnumins = 1 Then
                    aggiornamento_record_tabella_listino_vendite = True
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            aggiornamento_record_tabella_listino_vendite = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_listino_vendite", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornamento_record_tabella_listino_vendite
    End Function

    '   aggiornamento record nella tabella articoli
    Public Function aggiornamento_record_tabella_articoli_listino_vendite(ByVal obj As model_listino_vendite) As Boolean
        ' Runs in two steps: it rewrites the list row, then recomputes the articoli price column
        ' tied to that list from the new markup.
        aggiornamento_record_tabella_articoli_listino_vendite = False
        Try
            If objcn.State = ConnectionState.Open Then
                '1
                Dim strSQL As String = "UPDATE listino_vendite" & _
                " SET descrizione_listino=@descrizione_listino," & _
                "ricarico=@ricarico WHERE id_listino=@id_listino"
                Dim objCmd As New OleDbCommand(strSQL, objcn)
                aggiungi_parametro(objCmd, "@descrizione_listino", OleDbType.VarChar, obj.descrizione_listino & "")
                aggiungi_parametro(objCmd, "@ricarico", OleDbType.Double, obj.ricarico)
                aggiungi_parametro(objCmd, "@id_listino", OleDbType.Integer, obj.id_listino)
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim intnumins As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                ' Step two runs only if exactly one listino_vendite row was updated; otherwise the
                ' function returns False and articoli is not touched.
                If intnumins <> 1 Then
                    Exit Function
                End If
                '2
                Select Case obj.id_listino
                    ' id_listino chooses the column to recompute: list 1 drives pz1 and so on up
                    ' to list 9 and pz9; any other id updates no articoli column yet still ends
                    ' with True.
                    Case 1
                        ' The markup percentage becomes a multiplier: ricarico 25 gives
                        ' (25+100)/100 = 1.25, so a prezzo_acquisto_netto of 80 sets pz1 to 100;
                        ' ricarico 0 gives 1.0 (price equals cost) and -10 gives 0.9.
                        Dim perc1 As Double = ((obj.ricarico + 100) / 100)
                        ' The statement has no WHERE clause, so every row of articoli is repriced,
                        ' and pz1 is recalculated from the purchase price rather than adjusted
                        ' from its previous value.
                        strSQL = "UPDATE articoli SET pz1=(prezzo_acquisto_netto * @perc)"
                        objCmd = New OleDbCommand(strSQL, objcn)
                        ' The single placeholder is added directly instead of through
                        ' aggiungi_parametro; with only one parameter, positional binding cannot
                        ' mismatch.
                        objCmd.Parameters.Add("@perc", OleDbType.Double).Value = perc1
                        If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                        objCmd.CommandText = strSQL
                        ' The affected-row count of this statement is discarded; intnumins still
                        ' holds the count from step one.
                        objCmd.ExecuteNonQuery()
                        objCmd = Nothing
                        If intnumins <> 1 Then
                            Exit Function
                        End If
                    ' Same multiplier as case 1, written into pz2 for every article.
                    Case 2
                        Dim perc2 As Double = ((obj.ricarico + 100) / 100)
                        strSQL = "UPDATE articoli SET pz2=(prezzo_acquisto_netto * @perc)"
                        objCmd = New OleDbCommand(strSQL, objcn)
                        objCmd.Parameters.Add("@perc", OleDbType.Double).Value = perc2
                        If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                        objCmd.CommandText = strSQL
                        objCmd.ExecuteNonQuery()
                        objCmd = Nothing
                        If intnumins <> 1 Then
                            Exit Function
                        End If
                    ' Same multiplier, written into pz3.
                    Case 3
                        Dim perc3 As Double = ((obj.ricarico + 100) / 100)
                        strSQL = "UPDATE articoli SET pz3=(prezzo_acquisto_netto * @perc)"
                        objCmd = New OleDbCommand(strSQL, objcn)
                        objCmd.Parameters.Add("@perc", OleDbType.Double).Value = perc3
                        If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                        objCmd.CommandText = strSQL
                        objCmd.ExecuteNonQuery()
                        objCmd = Nothing
                        If intnumins <> 1 Then
                            Exit Function
                        End If
                    ' Same multiplier, written into pz4.
                    Case 4
                        Dim perc4 As Double = ((obj.ricarico + 100) / 100)
                        strSQL = "UPDATE articoli SET pz4=(prezzo_acquisto_netto * @perc)"
                        objCmd = New OleDbCommand(strSQL, objcn)
                        objCmd.Parameters.Add("@perc", OleDbType.Double).Value = perc4
                        If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                        objCmd.CommandText = strSQL
                        objCmd.ExecuteNonQuery()
                        objCmd = Nothing
                        If intnumins <> 1 Then
                            Exit Function
                        End If
                    ' Same multiplier, written into pz5.
                    Case 5
                        Dim perc5 As Double = ((obj.ricarico + 100) / 100)
                        strSQL = "UPDATE articoli SET pz5=(prezzo_acquisto_netto * @perc)"
                        objCmd = New OleDbCommand(strSQL, objcn)
                        objCmd.Parameters.Add("@perc", OleDbType.Double).Value = perc5
                        If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                        objCmd.CommandText = strSQL
                        objCmd.ExecuteNonQuery()
                        objCmd = Nothing
                        If intnumins <> 1 Then
                            Exit Function
                        End If
                    ' Same multiplier, written into pz6.
                    Case 6
                        Dim perc6 As Double = ((obj.ricarico + 100) / 100)
                        strSQL = "UPDATE articoli SET pz6=(prezzo_acquisto_netto * @perc)"
                        objCmd = New OleDbCommand(strSQL, objcn)
                        objCmd.Parameters.Add("@perc", OleDbType.Double).Value = perc6
                        If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                        objCmd.CommandText = strSQL
                        objCmd.ExecuteNonQuery()
                        objCmd = Nothing
                        If intnumins <> 1 Then
                            Exit Function
                        End If
                    ' Same multiplier, written into pz7.
                    Case 7
                        Dim perc7 As Double = ((obj.ricarico + 100) / 100)
                        strSQL = "UPDATE articoli SET pz7=(prezzo_acquisto_netto * @perc)"
                        objCmd = New OleDbCommand(strSQL, objcn)
                        objCmd.Parameters.Add("@perc", OleDbType.Double).Value = perc7
                        If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                        objCmd.CommandText = strSQL
                        objCmd.ExecuteNonQuery()
                        objCmd = Nothing
                        If intnumins <> 1 Then
                            Exit Function
                        End If
                    ' Same multiplier, written into pz8.
                    Case 8
                        Dim perc8 As Double = ((obj.ricarico + 100) / 100)
                        strSQL = "UPDATE articoli SET pz8=(prezzo_acquisto_netto * @perc)"
                        objCmd = New OleDbCommand(strSQL, objcn)
                        objCmd.Parameters.Add("@perc", OleDbType.Double).Value = perc8
                        If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                        objCmd.CommandText = strSQL
                        objCmd.ExecuteNonQuery()
                        objCmd = Nothing
                        If intnumins <> 1 Then
                            Exit Function
                        End If
                    ' Same multiplier, written into pz9, the highest list id handled.
                    Case 9
                        Dim perc9 As Double = ((obj.ricarico + 100) / 100)
                        strSQL = "UPDATE articoli SET pz9=(prezzo_acquisto_netto * @perc)"
                        objCmd = New OleDbCommand(strSQL, objcn)
                        objCmd.Parameters.Add("@perc", OleDbType.Double).Value = perc9
                        If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                        objCmd.CommandText = strSQL
                        objCmd.ExecuteNonQuery()
                        objCmd = Nothing
                        If intnumins <> 1 Then
                            Exit Function
                        End If
                End Select
                ' Reached after step two in every branch, including list ids that match no case.
                aggiornamento_record_tabella_articoli_listino_vendite = True
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' An exception raised in step two comes after the listino_vendite row was already
            ' updated; when objTr is not set, that first change stays in the database.
            aggiornamento_record_tabella_articoli_listino_vendite = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_articoli_listino_vendite", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggiornamento_record_tabella_articoli_listino_vendite
    End Function

    '   eliminazione record nella tabella 
    Public Function elimina_record_tabella_listino_vendite(ByVal obj As model_listino_vendite) As Boolean
        ' Removes only the list row; pz values in articoli that were computed from it are left
        ' unchanged.
        elimina_record_tabella_listino_vendite = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim strSQL As String = "DELETE FROM listino_vendite  WHERE id_listino=@id_listino"
                Dim objCmd As New OleDbCommand(strSQL, objcn)
                ' The WHERE key is the only parameter, so a missing id_listino deletes nothing and
                ' returns False.
                aggiungi_parametro(objCmd, "@id_listino", OleDbType.Integer, obj.id_listino)
                If Not IsNothing(objTr) Then objCmd.Transaction = objTr
                Dim intnumins As Integer = objCmd.ExecuteNonQuery
                objCmd = Nothing
                If intnumins = 1 Then
                    elimina_record_tabella_listino_vendite = True
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            elimina_record_tabella_listino_vendite = False
            MsgBox(ex.Message & " - elimina_record_tabella_listino_vendite", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return elimina_record_tabella_listino_vendite
    End Function

    '   dettagli record tabella 
    Public Function dettagli_record_tabella_listino_vendite(ByVal obj As model_listino_vendite) As model_listino_vendite
        ' Returns a new model_listino_vendite built from the stored row, or Nothing when the id is
        ' absent, the connection is closed or an exception occurs.
        dettagli_record_tabella_listino_vendite = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim strSelect As String = "SELECT id_listino,descrizione_listino,ricarico FROM listino_vendite " & _
                " WHERE id_listino=@id_listino"
                Dim objCmdSelect As New OleDbCommand
                ' Only obj.id_listino is used from the argument.
                aggiungi_parametro(objCmdSelect, "@id_listino", OleDbType.Integer, obj.id_listino)
                objCmdSelect.Connection = objcn
                objCmdSelect.CommandText = strSelect
                If Not IsNothing(objTr) Then objCmdSelect.Transaction = objTr
                Dim objReadData As OleDbDataReader = objCmdSelect.ExecuteReader
                objCmdSelect = Nothing
                If objReadData.HasRows Then
                    ' Reads the first matching row only.
                    objReadData.Read()
                    Dim obj1 As New model_listino_vendite
                    With obj1
                        .id_listino = objReadData("id_listino")
                        .descrizione_listino = objReadData("descrizione_listino").ToString
                        ' ricarico is assigned straight from the reader, so the model receives the
                        ' stored markup as the percentage that step two turns into a multiplier.
                        .ricarico = objReadData("ricarico")
                    End With
                    dettagli_record_tabella_listino_vendite = obj1
                    obj1 = Nothing
                End If
                objReadData.Close()
                objReadData = Nothing
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_listino_vendite", MsgBoxStyle.Critical, "DrateZo")
            dettagli_record_tabella_listino_vendite = Nothing
        End Try
        Return dettagli_record_tabella_listino_vendite
    End Function

    '   elenco record tabella
    Public Function elenco_record_tabella_listino_vendite() As List(Of model_listino_vendite)
        ' Starts as Nothing, which stays the result when the connection is closed or reading
        ' fails.
        elenco_record_tabella_listino_vendite = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                ' There is no ORDER BY, so the lists come back in whatever order the provider
                ' returns, unlike the nazioni list, which is sorted by name.
                Dim strSQL As String = "SELECT id_listino,descrizione_listino,ricarico FROM listino_vendite "
                Dim objCmdSelect As New OleDbCommand
                objCmdSelect.CommandText = strSQL
                If Not IsNothing(objTr) Then objCmdSelect.Transaction = objTr
                objCmdSelect.Connection = objcn
                Dim objReadData As OleDbDataReader = objCmdSelect.ExecuteReader
                objCmdSelect = Nothing
                ' As with nazioni, an empty table gives an empty list rather than Nothing.
                Dim lista As New List(Of model_listino_vendite)
                If objReadData.HasRows Then
                    While objReadData.Read()
                        Dim obj As New model_listino_vendite
                        With obj
                            .id_listino = objReadData("id_listino")
                            .descrizione_listino = objReadData("descrizione_listino").ToString
                            .ricarico = objReadData("ricarico")
                        End With
                        lista.Add(obj)
                        obj = Nothing
                    End While
                End If
                ' The reader is closed before the list is handed back, so objcn is free for the
                ' caller's next command.
                objReadData.Close()
                objReadData = Nothing
                elenco_record_tabella_listino_vendite = lista
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - elenco_record_tabella_listino_vendite", MsgBoxStyle.Critical, "DrateZo")
            elenco_record_tabella_listino_vendite = Nothing
        End Try
        Return elenco_record_tabella_listino_vendite
    End Function

#End Region


End Class
