' Saves and removes a milling that is stored as several rows of the magazzino table: an olive
' unload row, an oil load row, optional sansa and water rows linked to it by idtracciamol, and the
' source rows listed in obj that carry the milling quantities. Each function opens its own OleDb
' connection and runs all of its statements inside one transaction. It commits only after every
' statement succeeds. Any exception rolls everything back, shows the message and makes the
' function return False. The update function can also stop before writing the oil row by asking
' the user, through message boxes, whether to continue after a failed stock check on the oil's
' container; a No answer rolls back the whole transaction.
Imports ixtelio.function_dll
Partial Public Class manager_tabella_movimenti_magazzino


    ''' <summary>
    ''' Writes the edited milling back in one transaction. It updates the olive unload row, checks
    ''' and then updates the oil load row, updates the sansa and water rows, and then refreshes the
    ''' milling fields on each row in obj. Any of the four movement arguments may be Nothing, and
    ''' its step is then skipped. Returns True only after the commit. Returns False after a
    ''' rollback, whether an exception or a No answer to a stock warning caused it.
    ''' </summary>
    Public Function aggiorna_molitura_contoterzi_con_presa_incarico(objscarico_olive As tabella_movimenti_magazzino, objcarico_olio As tabella_movimenti_magazzino, objcarico_sansa As tabella_movimenti_magazzino, objcarico_acqua As tabella_movimenti_magazzino, ByVal obj As List(Of tabella_movimenti_magazzino)) As Boolean
        ' query is not declared in this function, so each statement below overwrites shared state
        ' rather than a local, and it keeps the last SQL text when the function ends.
        query = ""
        Dim risultato = False
        Dim objTrans As OleDb.OleDbTransaction = Nothing
        Dim oConnection As New OleDb.OleDbConnection
        oConnection.ConnectionString = Me.stringa_di_connesione
        ' The connection is opened before the Try, so a failure to open reaches the caller as an
        ' exception instead of being turned into False.
        oConnection.Open()
        Try
            ' Every command below is attached to this transaction. OleDb refuses to run a command
            ' on a connection with a pending local transaction unless that transaction is also set
            ' on the command.
            objTrans = oConnection.BeginTransaction(IsolationLevel.ReadUncommitted)
            If IsNothing(objscarico_olive) = False Then
                Dim command As New OleDb.OleDbCommand
                command.Connection = oConnection
                ' The olive row is found by trace id, year and fk_nomeclatore, not by
                ' id_magazzino, so every row matching all three gets the same values. OleDb binds
                ' parameters by position, not by name, so the aggiungi_parametro calls must stay
                ' in the same order as the placeholders in this text.
                query = "UPDATE magazzino SET idop_causale=@idop_causale,nop=@nop,data_operazione=@data_operazione,resa_olio_1=@resa_olio_1,resa_sansa_1=@resa_sansa_1,resa_acqua_1=@resa_acqua_1,dataop1=@dataop1,prezzo_netto=@prezzo_netto WHERE idtracciamol=@idtracciamol AND anno=@anno AND fk_nomeclatore=@fk_nomeclatore"

                With objscarico_olive
                    aggiungi_parametro(command, "@idop_causale", OleDb.OleDbType.Integer, CStr(.cod_operazione_causale))
                    aggiungi_parametro(command, "@nop", OleDb.OleDbType.Integer, CStr(.numero_operazione))
                    ' data_operazione receives the full date and time, while dataop1 below
                    ' receives only the day part, formatted as dd/MM/yyyy.
                    aggiungi_parametro(command, "@data_operazione", OleDb.OleDbType.Date, CStr(.data_operazione))
                    aggiungi_parametro(command, "@resa_olio_1", OleDb.OleDbType.Double, CStr(.resa_olio))
                    aggiungi_parametro(command, "@resa_sansa_1", OleDb.OleDbType.Double, CStr(.resa_sansa))
                    aggiungi_parametro(command, "@resa_acqua_1", OleDb.OleDbType.Double, CStr(.resa_acqua))
                    aggiungi_parametro(command, "@dataop1", OleDb.OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                    aggiungi_parametro(command, "@prezzo_netto", OleDb.OleDbType.Double, CStr(.prezzo_netto))
                    aggiungi_parametro(command, "@idtracciamol", OleDb.OleDbType.Integer, CStr(.id_traccia_molitura))
                    aggiungi_parametro(command, "@anno", OleDb.OleDbType.Integer, CStr(.anno))
                    aggiungi_parametro(command, "@fk_nomeclatore", OleDb.OleDbType.Integer, CStr(.fk_nomeclatore))
                End With
                command.CommandText = query
                command.Transaction = objTrans
                ' This update runs before the oil checks, so a later No answer or error has to
                ' undo it, which each Rollback below does.
                command.ExecuteNonQuery()
                command.Dispose()
                command = Nothing
            End If

            ' The oil row is checked against its container's stock before it is written. The check
            ' is skipped when the row disables it or has no container (fk_recipiente 0 or less).
            If IsNothing(objcarico_olio) = False Then


                '''verifica disponibilità giacenza
                If objcarico_olio.disattiva_controllo_giacenza_articoli = False Then
                    If objcarico_olio.fk_recipiente > 0 Then
                        Dim dettaglio_recipiente As New tabella_recipienti
                        Dim lettura_dettalgio_giacenza_recipiente As New manager_tabella_recipienti(Me.stringa_di_connesione)
                        Dim data_carico_maggiore_di_una_certa_ora As Date
                        ' A time of exactly 00:00 is taken as a date without time and moved to
                        ' 23:59 of the same day, so the stock read includes that whole day's
                        ' movements; any other time is used as it is. For example, a load at 00:00
                        ' is checked against the stock at 23:59, and one at 10:30 against the
                        ' stock at 10:30.
                        If objcarico_olio.data_operazione.ToString("HH:mm") = "00:00" Then
                            data_carico_maggiore_di_una_certa_ora = CDate(objcarico_olio.data_operazione.ToString("dd/MM/yyyy") & " " & "23:59")
                        Else
                            data_carico_maggiore_di_una_certa_ora = objcarico_olio.data_operazione
                        End If
                        ' When this returns Nothing, all three checks are skipped and the update
                        ' goes ahead.
                        dettaglio_recipiente = lettura_dettalgio_giacenza_recipiente.dettagli_giacenza_al(data_carico_maggiore_di_una_certa_ora, objcarico_olio.fk_recipiente, True)
                        lettura_dettalgio_giacenza_recipiente = Nothing
                        If IsNothing(dettaglio_recipiente) = False Then
                            'verifica articolo
                            If dettaglio_recipiente.fk_articolo > 0 Then
                                If dettaglio_recipiente.fk_articolo <> objcarico_olio.fk_articolo Then
                                    MsgBox("Attenzione l'articolo selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                    ' Each warning asks whether to continue. Yes falls through to
                                    ' the next check and then to the write. No rolls back the
                                    ' olive update already run, closes the connection and returns
                                    ' False directly, without reaching the Catch.
                                    Dim risposta As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                    If risposta = vbNo Then
                                        dettaglio_recipiente = Nothing
                                        risultato = False
                                        objTrans.Rollback()
                                        oConnection.Close()
                                        oConnection = Nothing
                                        Return risultato
                                    End If
                                End If
                            End If
                            ' The annata check runs only when the load row has a non-empty annata,
                            ' and it compares the two values as plain strings.
                            If objcarico_olio.annata <> "" Then
                                'verifica annata
                                If dettaglio_recipiente.annata <> objcarico_olio.annata Then
                                    MsgBox("Attenzione l'annata selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                    Dim risposta As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                    If risposta = vbNo Then
                                        dettaglio_recipiente = Nothing
                                        risultato = False
                                        objTrans.Rollback()
                                        oConnection.Close()
                                        oConnection = Nothing
                                        Return risultato

                                    End If
                                End If
                            End If

                            'verifica disponibilità recipiente
                            If objcarico_olio.carico > dettaglio_recipiente.disponibilità Then
                                ' Reached only when carico exceeds disponibilità; an equal
                                ' quantity passes. For example, 500 against 500 gives no warning,
                                ' while 500.5 against 500 asks the user.
                                MsgBox("Attenzione la quantità supera la disponibilità", MsgBoxStyle.Critical, "DrateZo")
                                Dim risposta As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                If risposta = vbNo Then
                                    dettaglio_recipiente = Nothing
                                    risultato = False
                                    objTrans.Rollback()
                                    oConnection.Close()
                                    oConnection = Nothing
                                    Return risultato

                                End If
                            End If
                            dettaglio_recipiente = Nothing
                        End If

                    End If
                End If

                Dim command As New OleDb.OleDbCommand
                command.Connection = oConnection
                ' Unlike the olive row, the oil row is found by its own id_magazzino and year, and
                ' it also stores carico and annata. The parameter order must match these
                ' placeholders as well.
                query = "UPDATE magazzino SET idop_causale=@idop_causale,nop=@nop,data_operazione=@data_operazione, carico=@carico,resa_olio_1=@resa_olio_1,resa_sansa_1=@resa_sansa_1,resa_acqua_1=@resa_acqua_1,dataop1=@dataop1,annata=@annata,prezzo_netto=@prezzo_netto WHERE id_magazzino=@id_magazzino AND anno=@anno"

                With objcarico_olio
                    aggiungi_parametro(command, "@idop_causale", OleDb.OleDbType.Integer, CStr(.cod_operazione_causale))
                    aggiungi_parametro(command, "@nop", OleDb.OleDbType.Integer, CStr(.numero_operazione))
                    aggiungi_parametro(command, "@data_operazione", OleDb.OleDbType.Date, CStr(.data_operazione))
                    aggiungi_parametro(command, "@carico", OleDb.OleDbType.Double, CStr(.carico))
                    aggiungi_parametro(command, "@resa_olio_1", OleDb.OleDbType.Double, CStr(.resa_olio))
                    aggiungi_parametro(command, "@resa_sansa_1", OleDb.OleDbType.Double, CStr(.resa_sansa))
                    aggiungi_parametro(command, "@resa_acqua_1", OleDb.OleDbType.Double, CStr(.resa_acqua))
                    aggiungi_parametro(command, "@dataop1", OleDb.OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                    ' Concatenating an empty string turns a Nothing annata into an empty string,
                    ' so the parameter always gets a string.
                    aggiungi_parametro(command, "@annata", OleDb.OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(command, "@prezzo_netto", OleDb.OleDbType.Double, CStr(.prezzo_netto))
                    aggiungi_parametro(command, "@id_magazzino", OleDb.OleDbType.Integer, CStr(.id_magazzino))
                    aggiungi_parametro(command, "@anno", OleDb.OleDbType.Integer, CStr(.anno))
                End With
                command.CommandText = query
                command.Transaction = objTrans
                command.ExecuteNonQuery()
                command.Dispose()
                command = Nothing
            End If

            If IsNothing(objcarico_sansa) = False Then
                ' Sansa rows are updated only when they carry a trace id above 0. With 0, the
                ' WHERE clause would select every row of that year and fk_nomeclatore whose
                ' idtracciamol is 0.
                If objcarico_sansa.id_traccia_molitura > 0 Then
                    Dim command As New OleDb.OleDbCommand
                    command.Connection = oConnection
                    ' Only the movement fields and carico are written for this row; its yield
                    ' columns are left unchanged.
                    query = "UPDATE magazzino SET idop_causale=@idop_causale,nop=@nop,data_operazione=@data_operazione,carico=@carico,dataop1=@dataop1 WHERE idtracciamol=@idtracciamol AND anno=@anno AND fk_nomeclatore=@fk_nomeclatore"

                    With objcarico_sansa
                        aggiungi_parametro(command, "@idop_causale", OleDb.OleDbType.Integer, CStr(.cod_operazione_causale))
                        aggiungi_parametro(command, "@nop", OleDb.OleDbType.Integer, CStr(.numero_operazione))
                        aggiungi_parametro(command, "@data_operazione", OleDb.OleDbType.Date, CStr(.data_operazione))
                        aggiungi_parametro(command, "@carico", OleDb.OleDbType.Double, CStr(.carico))
                        aggiungi_parametro(command, "@dataop1", OleDb.OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                        aggiungi_parametro(command, "@idtracciamol", OleDb.OleDbType.Integer, CStr(.id_traccia_molitura))
                        aggiungi_parametro(command, "@anno", OleDb.OleDbType.Integer, CStr(.anno))
                        aggiungi_parametro(command, "@fk_nomeclatore", OleDb.OleDbType.Integer, CStr(.fk_nomeclatore))
                    End With
                    command.CommandText = query
                    command.Transaction = objTrans
                    command.ExecuteNonQuery()
                    command.Dispose()
                    command = Nothing
                End If
            End If

            If IsNothing(objcarico_acqua) = False Then
                ' Same guard and same statement as the sansa row, with the water row's own
                ' fk_nomeclatore in the key.
                If objcarico_acqua.id_traccia_molitura > 0 Then
                    Dim command As New OleDb.OleDbCommand
                    command.Connection = oConnection
                    query = "UPDATE magazzino SET idop_causale=@idop_causale,nop=@nop,data_operazione=@data_operazione,carico=@carico,dataop1=@dataop1 WHERE idtracciamol=@idtracciamol AND anno=@anno AND fk_nomeclatore=@fk_nomeclatore"

                    With objcarico_acqua
                        aggiungi_parametro(command, "@idop_causale", OleDb.OleDbType.Integer, CStr(.cod_operazione_causale))
                        aggiungi_parametro(command, "@nop", OleDb.OleDbType.Integer, CStr(.numero_operazione))
                        aggiungi_parametro(command, "@data_operazione", OleDb.OleDbType.Date, CStr(.data_operazione))
                        aggiungi_parametro(command, "@carico", OleDb.OleDbType.Double, CStr(.carico))
                        aggiungi_parametro(command, "@dataop1", OleDb.OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                        aggiungi_parametro(command, "@idtracciamol", OleDb.OleDbType.Integer, CStr(.id_traccia_molitura))
                        aggiungi_parametro(command, "@anno", OleDb.OleDbType.Integer, CStr(.anno))
                        aggiungi_parametro(command, "@fk_nomeclatore", OleDb.OleDbType.Integer, CStr(.fk_nomeclatore))
                    End With
                    command.CommandText = query
                    command.Transaction = objTrans
                    command.ExecuteNonQuery()
                    command.Dispose()
                    command = Nothing
                End If
            End If

            ' Each row in obj gets its milling quantities, date, article and annata refreshed,
            ' found by id_magazzino and year. An empty list writes nothing. A Nothing list throws
            ' inside the Try and ends in the rollback.
            For i = 0 To obj.Count - 1
                Dim command As New OleDb.OleDbCommand
                command.Connection = oConnection
                query = "UPDATE magazzino SET qtaolio=@qtaolio,qtasansa=@qtasansa,qtaacqua=@qtaacqua,datamol=@datamol,fkartmol=@fkartmol,annatamol=@annatamol WHERE id_magazzino=@id_magazzino AND anno=@anno"
                With obj
                    aggiungi_parametro(command, "@qtaolio", OleDb.OleDbType.Double, CStr(obj(i).qta_olio))
                    aggiungi_parametro(command, "@qtasansa", OleDb.OleDbType.Double, CStr(obj(i).qta_sansa))
                    aggiungi_parametro(command, "@qtaacqua", OleDb.OleDbType.Double, CStr(obj(i).qta_acqua))
                    ' A data_molitura that IsDate rejects is stored as NULL. The AddWithValue call
                    ' still takes the fourth position, which matches the datamol placeholder.
                    If IsDate(obj(i).data_molitura) Then
                        aggiungi_parametro(command, "@datamol", OleDb.OleDbType.Date, CStr(obj(i).data_molitura))
                    Else
                        command.Parameters.AddWithValue("@datamol", DBNull.Value)
                    End If
                    aggiungi_parametro(command, "@fkartmol", OleDb.OleDbType.Integer, CStr(obj(i).fkarticolo_molitura))
                    aggiungi_parametro(command, "@annatamol", OleDb.OleDbType.VarChar, obj(i).annata_molitura & "")
                    aggiungi_parametro(command, "@id_magazzino", OleDb.OleDbType.Integer, CStr(obj(i).id_magazzino))
                    aggiungi_parametro(command, "@anno", OleDb.OleDbType.Integer, CStr(obj(i).anno))

                End With
                command.CommandText = query
                command.Transaction = objTrans
                command.ExecuteNonQuery()
                command.Dispose()
                command = Nothing
            Next

            ' The commit happens only after every statement above has succeeded, so either all
            ' rows change or none do.
            objTrans.Commit()
            objTrans.Dispose()
            objTrans = Nothing
            oConnection.Close()
            oConnection.Dispose()
            oConnection = Nothing
            risultato = True
        Catch ex As Exception
            ' The rollback undoes every statement run so far, including the olive and oil updates,
            ' before the error text is shown.
            objTrans.Rollback()
            oConnection.Close()
            oConnection.Dispose()
            oConnection = Nothing
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return risultato
    End Function

    ''' <summary>
    ''' Deletes a milling in one transaction. It clears the milling fields on each source row in
    ''' obj, deletes the olive and oil rows by id_magazzino and year, and then deletes the rows
    ''' linked to the oil row's trace id. objscarico_olive and objcarico_olio are read without a
    ''' Nothing check, so if either is Nothing the code raises inside the Try, rolls back and
    ''' returns False. The last two deletes take their keys from objcarico_olio, not from
    ''' objcarico_sansa or objcarico_acqua.
    ''' </summary>
    Public Function elimina_molitura(objscarico_olive As tabella_movimenti_magazzino, objcarico_olio As tabella_movimenti_magazzino, objcarico_sansa As tabella_movimenti_magazzino, objcarico_acqua As tabella_movimenti_magazzino, ByVal obj As List(Of tabella_movimenti_magazzino)) As Boolean
        query = ""
        Dim risultato = False
        Dim objTrans As OleDb.OleDbTransaction = Nothing
        Dim oConnection As New OleDb.OleDbConnection
        oConnection.ConnectionString = Me.stringa_di_connesione
        oConnection.Open()
        Try
            objTrans = oConnection.BeginTransaction(IsolationLevel.ReadUncommitted)

            ' Source rows are reset rather than deleted. Trace id, line, quantities, article and
            ' annata go back to 0 or empty, and datamol goes to NULL, so the rows no longer refer
            ' to this milling.
            For i = 0 To obj.Count - 1
                Dim command As New OleDb.OleDbCommand
                command.Connection = oConnection
                query = "UPDATE magazzino SET idtracciamol=0,datamol=@datamol,fkrecmol=0,fklinea=0,qtadamol=0,qtaacqua=0,qtasansa=0,qtaolio=0,molite=0,idltrec='',rifcodmol=0,fkartmol=0,annatamol='' WHERE id_magazzino=@id_magazzino AND anno=@anno"
                With obj
                    ' datamol is the first placeholder in the text, so its DBNull parameter has to
                    ' be added before id_magazzino and anno.
                    command.Parameters.AddWithValue("@datamol", DBNull.Value)

                    aggiungi_parametro(command, "@id_magazzino", OleDb.OleDbType.Integer, CStr(obj(i).id_magazzino))
                    aggiungi_parametro(command, "@anno", OleDb.OleDbType.Integer, CStr(obj(i).anno))

                End With
                command.CommandText = query
                command.Transaction = objTrans
                command.ExecuteNonQuery()
                command.Dispose()
                command = Nothing
            Next

            Dim command_operazione_olive As New OleDb.OleDbCommand
            command_operazione_olive.Connection = oConnection
            ' Removes exactly one olive row by its own key, whereas the update function finds that
            ' row by trace id.
            query = "DELETE FROM magazzino  WHERE id_magazzino=@id_magazzino AND anno=@anno"
            With objscarico_olive
                aggiungi_parametro(command_operazione_olive, "@id_magazzino", OleDb.OleDbType.Integer, CStr(.id_magazzino))
                aggiungi_parametro(command_operazione_olive, "@anno", OleDb.OleDbType.Integer, CStr(.anno))
            End With
            command_operazione_olive.CommandText = query
            command_operazione_olive.Transaction = objTrans
            command_operazione_olive.ExecuteNonQuery()
            command_operazione_olive.Dispose()
            command_operazione_olive = Nothing

            Dim command_operazione_olio As New OleDb.OleDbCommand
            command_operazione_olio.Connection = oConnection
            query = "DELETE FROM magazzino  WHERE id_magazzino=@id_magazzino AND anno=@anno"
            With objcarico_olio
                aggiungi_parametro(command_operazione_olio, "@id_magazzino", OleDb.OleDbType.Integer, CStr(.id_magazzino))
                aggiungi_parametro(command_operazione_olio, "@anno", OleDb.OleDbType.Integer, CStr(.anno))

            End With
            command_operazione_olio.CommandText = query
            command_operazione_olio.Transaction = objTrans
            command_operazione_olio.ExecuteNonQuery()
            command_operazione_olio.Dispose()
            command_operazione_olio = Nothing


            ' Runs only when the oil row has a trace id above 0. With 0, the delete would remove
            ' every row of that year that has idtracciamol 0 and this fk_nomeclatore. The fixed
            ' fk_nomeclatore value in the text decides which of the rows linked to the trace are
            ' removed.
            If objcarico_olio.id_traccia_molitura > 0 Then
                Dim command_operazione_sansa As New OleDb.OleDbCommand
                command_operazione_sansa.Connection = oConnection
                query = "DELETE FROM magazzino  WHERE idtracciamol=@idtracciamol AND anno=@anno AND fk_nomeclatore=-16"
                With objcarico_sansa
                    aggiungi_parametro(command_operazione_sansa, "@idtracciamol", OleDb.OleDbType.Integer, CStr(objcarico_olio.id_traccia_molitura))
                    aggiungi_parametro(command_operazione_sansa, "@anno", OleDb.OleDbType.Integer, CStr(objcarico_olio.anno))

                End With
                command_operazione_sansa.CommandText = query
                command_operazione_sansa.Transaction = objTrans
                command_operazione_sansa.ExecuteNonQuery()
                command_operazione_sansa.Dispose()
                command_operazione_sansa = Nothing
            End If

            ' Same guard and keys as the previous delete, with the other fixed fk_nomeclatore
            ' value; rows under the same trace id with any other value are kept.
            If objcarico_olio.id_traccia_molitura > 0 Then
                Dim command_operazione_acqua As New OleDb.OleDbCommand
                command_operazione_acqua.Connection = oConnection
                query = "DELETE FROM magazzino  WHERE idtracciamol=@idtracciamol AND anno=@anno AND fk_nomeclatore=-17"
                With objcarico_sansa
                    aggiungi_parametro(command_operazione_acqua, "@idtracciamol", OleDb.OleDbType.Integer, CStr(objcarico_olio.id_traccia_molitura))
                    aggiungi_parametro(command_operazione_acqua, "@anno", OleDb.OleDbType.Integer, CStr(objcarico_olio.anno))

                End With
                command_operazione_acqua.CommandText = query
                command_operazione_acqua.Transaction = objTrans
                command_operazione_acqua.ExecuteNonQuery()
                command_operazione_acqua.Dispose()
                command_operazione_acqua = Nothing
            End If


            ' The commit happens only after the resets and all deletes succeed; otherwise the
            ' Catch rolls them all back together.
            objTrans.Commit()
            objTrans.Dispose()
            objTrans = Nothing
            oConnection.Close()
            oConnection.Dispose()
            oConnection = Nothing
            risultato = True
        Catch ex As Exception
            objTrans.Rollback()
            oConnection.Close()
            oConnection.Dispose()
            oConnection = Nothing
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return risultato
    End Function

End Class
