' Saves the edit of a milling operation as one transaction over the magazzino table, updating in
' turn the olive unload row, the oil load row, the pomace and water load rows and a list of rows
' carrying milled quantities. Each of the four single movements is optional and skipped when
' Nothing, while every item of the list is written. Before the oil row is written, its container's
' stock at the operation time is checked, and the user may stop on an article, vintage or quantity
' mismatch, which rolls back everything done so far. True is returned only after the commit; an
' exception rolls back, shows its message and returns False.
Imports System.Data.OleDb

Partial Public Class manager_tabella_movimenti_magazzino

    ''' <summary>
    ''' The sansa and acqua movements are only written when they carry a milling trace id above
    ''' zero; obj is walked in full and is expected to be a list, not Nothing.
    ''' </summary>
    Public Function aggiorna_molitura(ByVal objscarico_olive As tabella_movimenti_magazzino, ByVal objcarico_olio As tabella_movimenti_magazzino, ByVal objcarico_sansa As tabella_movimenti_magazzino, ByVal objcarico_acqua As tabella_movimenti_magazzino, ByVal obj As List(Of tabella_movimenti_magazzino)) As Boolean

        query = ""
        Dim risultato As Boolean = False
        Dim cmd As OleDb.OleDbCommand
        Dim data As DateTime

        Dim conn As System.Data.OleDb.OleDbConnection
        Dim trans As OleDbTransaction = Nothing
        conn = New System.Data.OleDb.OleDbConnection
        conn.ConnectionString = Me.stringa_di_connesione
        ' The connection is opened before the Try, so a failure here reaches the caller as an
        ' exception instead of a False result.
        conn.Open()


        Try
            ' Every command below sets cmd.Transaction to this transaction, so the whole edit is
            ' committed or rolled back as a single unit.
            trans = conn.BeginTransaction(IsolationLevel.ReadUncommitted)


            If Not IsNothing(objscarico_olive) Then
                cmd = New System.Data.OleDb.OleDbCommand
                cmd.Connection = conn

                ' The olive row is found by id_magazzino plus anno; only causale, operation
                ' number, date and yields change, and its quantity is not touched.
                query = "UPDATE magazzino SET idop_causale=@idop_causale,nop=@nop,data_operazione=@data_operazione,resa_olio_1=@resa_olio_1,resa_sansa_1=@resa_sansa_1,resa_acqua_1=@resa_acqua_1,dataop1=@dataop1  WHERE id_magazzino=@id_magazzino AND anno=@anno"


                With objscarico_olive
                    ' OleDb binds parameters by position, not by name, so these calls must follow
                    ' the order of the placeholders in query; changing one order without the other
                    ' misassigns values.
                    aggiungi_parametro(cmd, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                    aggiungi_parametro(cmd, "@nop", OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, .data_operazione)

                    aggiungi_parametro(cmd, "@resa_olio_1", OleDbType.Double, .resa_olio)
                    aggiungi_parametro(cmd, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(cmd, "@resa_acqua_1", OleDbType.Double, .resa_acqua)

                    ' dataop1 receives only the day, formatted as text, so the time part of
                    ' data_operazione is not kept in that column.
                    aggiungi_parametro(cmd, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))

                    aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                    aggiungi_parametro(cmd, "@anno", OleDbType.Integer, .anno)
                End With

                cmd.CommandText = query
                cmd.Transaction = trans
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cmd = Nothing

            End If


            If Not IsNothing(objcarico_olio) Then

                ' The stock check runs only when the flag does not disable it and a container is
                ' set (fk_recipiente above zero).
                If Not objcarico_olio.disattiva_controllo_giacenza_articoli Then

                    If objcarico_olio.fk_recipiente > 0 Then


                        Dim rep As New tabella_recipienti
                        Dim manager_rep As New manager_tabella_recipienti(stringa_di_connesione)


                        With objcarico_olio

                            ' A time of exactly 00:00 is read as "the whole day": for example a
                            ' date at 00:00 becomes 23:59 of the same day, so the stock lookup
                            ' includes every movement of that day.
                            If .data_operazione.ToString("HH:mm") = "00:00" Then
                                data = .data_operazione.Date.AddHours(23).AddMinutes(59)
                            Else
                                data = .data_operazione
                            End If

                            ' The lookup manager is given the connection string, not this open
                            ' connection or its transaction.
                            rep = manager_rep.dettagli_giacenza_al(data, .fk_recipiente, True)
                            manager_rep = Nothing

                            ' When the lookup returns Nothing, all three checks are skipped and
                            ' the oil update goes ahead.
                            If Not IsNothing(rep) Then

                                ' The article is compared only when the container already holds
                                ' one; a container with fk_articolo of zero accepts any article.
                                If rep.fk_articolo > 0 Then
                                    If rep.fk_articolo <> .fk_articolo Then

                                        MsgBox("Attenzione l'articolo selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                        Dim rispostaMB As Integer = CInt(MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo"))
                                        ' Answering No rolls back the transaction, which also
                                        ' undoes the olive update already run, closes the
                                        ' connection and returns False; Yes falls through to the
                                        ' next check.
                                        If rispostaMB = MsgBoxResult.No Then
                                            rep = Nothing
                                            risultato = False
                                            trans.Rollback()
                                            conn.Close()
                                            conn = Nothing
                                            Return risultato
                                        End If
                                    End If
                                End If

                                ' The vintage is compared only when the load specifies one.
                                If objcarico_olio.annata <> "" Then
                                    If rep.annata <> objcarico_olio.annata Then

                                        MsgBox("Attenzione l'annata selezionato non è presente", MsgBoxStyle.Critical, "DrateZo")
                                        Dim rispostaMB As Integer = CInt(MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo"))
                                        If rispostaMB = MsgBoxResult.No Then
                                            rep = Nothing
                                            risultato = False
                                            trans.Rollback()
                                            conn.Close()
                                            conn = Nothing
                                            Return risultato
                                        End If
                                    End If
                                End If

                                ' For example a carico of 120 against a disponibilità of 100
                                ' raises the warning, while a carico of 100 passes without any
                                ' prompt.
                                If objcarico_olio.carico > rep.disponibilità Then
                                    MsgBox("Attenzione la quantità supera la disponibilità", MsgBoxStyle.Critical, "DrateZo")
                                    Dim rispostaMB As Integer = CInt(MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo"))
                                    If rispostaMB = MsgBoxResult.No Then
                                        rep = Nothing
                                        risultato = False
                                        trans.Rollback()
                                        conn.Close()
                                        conn = Nothing
                                        Return risultato
                                    End If
                                End If

                                rep = Nothing

                            End If

                        End With

                    End If

                End If

                cmd = New System.Data.OleDb.OleDbCommand
                cmd.Connection = conn

                ' Unlike the olive row, this update also writes the loaded quantity, the vintage
                ' and the container lot.
                query = "UPDATE magazzino SET idop_causale=@idop_causale,nop=@nop,data_operazione=@data_operazione, carico=@carico,resa_olio_1=@resa_olio_1," & _
"resa_sansa_1=@resa_sansa_1,resa_acqua_1=@resa_acqua_1,dataop1=@dataop1,annata=@annata,lottorecipiente=@lottorecipiente " & _
"WHERE id_magazzino=@id_magazzino AND anno=@anno"


                With objcarico_olio
                    aggiungi_parametro(cmd, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                    aggiungi_parametro(cmd, "@nop", OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, .data_operazione)
                    aggiungi_parametro(cmd, "@carico", OleDbType.Double, .carico)

                    aggiungi_parametro(cmd, "@resa_olio_1", OleDbType.Double, .resa_olio)
                    aggiungi_parametro(cmd, "@resa_sansa_1", OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(cmd, "@resa_acqua_1", OleDbType.Double, .resa_acqua)

                    aggiungi_parametro(cmd, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                    ' Appending "" turns a Nothing string into an empty one, so the parameter
                    ' always gets a string value.
                    aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(cmd, "@lottorecipiente", OleDbType.VarChar, .lottorecipiente & "")

                    aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, .id_magazzino)
                    aggiungi_parametro(cmd, "@anno", OleDbType.Integer, .anno)
                End With

                cmd.CommandText = query
                cmd.Transaction = trans
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cmd = Nothing


            End If


            If Not IsNothing(objcarico_sansa) Then
                ' Pomace rows are located by milling trace id, year and nomenclature key rather
                ' than by id_magazzino, so every row matching all three is updated; a trace id of
                ' zero or less skips this step.
                If objcarico_sansa.id_traccia_molitura > 0 Then

                    cmd = New System.Data.OleDb.OleDbCommand
                    cmd.Connection = conn

                    query = "UPDATE magazzino SET idop_causale=@idop_causale,nop=@nop,data_operazione=@data_operazione,carico=@carico,dataop1=@dataop1 WHERE idtracciamol=@idtracciamol AND anno=@anno AND fk_nomeclatore=@fk_nomeclatore"

                    With objcarico_sansa
                        aggiungi_parametro(cmd, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                        aggiungi_parametro(cmd, "@nop", OleDbType.Integer, .numero_operazione)
                        aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, .data_operazione)
                        aggiungi_parametro(cmd, "@carico", OleDbType.Double, .carico)
                        aggiungi_parametro(cmd, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                        aggiungi_parametro(cmd, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                        aggiungi_parametro(cmd, "@anno", OleDbType.Integer, .anno)
                        aggiungi_parametro(cmd, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                    End With

                    cmd.CommandText = query
                    cmd.Transaction = trans
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                    cmd = Nothing


                End If
            End If

            ' Same update as the pomace one; within one trace the two rows are told apart in the
            ' WHERE only by fk_nomeclatore.
            If Not IsNothing(objcarico_acqua) Then
                If objcarico_acqua.id_traccia_molitura > 0 Then

                    cmd = New System.Data.OleDb.OleDbCommand
                    cmd.Connection = conn

                    query = "UPDATE magazzino SET idop_causale=@idop_causale,nop=@nop,data_operazione=@data_operazione,carico=@carico,dataop1=@dataop1 WHERE idtracciamol=@idtracciamol AND anno=@anno AND fk_nomeclatore=@fk_nomeclatore"

                    With objcarico_acqua
                        aggiungi_parametro(cmd, "@idop_causale", OleDbType.Integer, .cod_operazione_causale)
                        aggiungi_parametro(cmd, "@nop", OleDbType.Integer, .numero_operazione)
                        aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, .data_operazione)
                        aggiungi_parametro(cmd, "@carico", OleDbType.Double, .carico)
                        aggiungi_parametro(cmd, "@dataop1", OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                        aggiungi_parametro(cmd, "@idtracciamol", OleDbType.Integer, .id_traccia_molitura)
                        aggiungi_parametro(cmd, "@anno", OleDbType.Integer, .anno)
                        aggiungi_parametro(cmd, "@fk_nomeclatore", OleDbType.Integer, .fk_nomeclatore)
                    End With

                    cmd.CommandText = query
                    cmd.Transaction = trans
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                    cmd = Nothing


                End If
            End If


            ' An empty list runs no update; a Nothing list throws inside the Try and ends in the
            ' rollback path.
            For i As Integer = 0 To obj.Count - 1

                cmd = New System.Data.OleDb.OleDbCommand
                cmd.Connection = conn

                query = "UPDATE magazzino SET qtaolio=@qtaolio,qtasansa=@qtasansa,qtaacqua=@qtaacqua,datamol=@datamol,fkartmol=@fkartmol,annatamol=@annatamol WHERE id_magazzino=@id_magazzino AND anno=@anno"

                With obj
                    aggiungi_parametro(cmd, "@qtaolio", OleDbType.Double, obj(i).qta_olio)
                    aggiungi_parametro(cmd, "@qtasansa", OleDbType.Double, obj(i).qta_sansa)
                    aggiungi_parametro(cmd, "@qtaacqua", OleDbType.Double, obj(i).qta_acqua)


                    ' A value that is not a date is stored as DBNull, added in the same position
                    ' so the positional binding of the later parameters is unchanged.
                    If IsDate(obj(i).data_molitura) Then
                        aggiungi_parametro(cmd, "@datamol", OleDbType.Date, obj(i).data_molitura)
                    Else
                        cmd.Parameters.AddWithValue("@datamol", DBNull.Value)
                    End If

                    aggiungi_parametro(cmd, "@fkartmol", OleDbType.Integer, obj(i).fkarticolo_molitura)
                    aggiungi_parametro(cmd, "@annatamol", OleDbType.VarChar, obj(i).annata_molitura & "")
                    aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, obj(i).id_magazzino)
                    aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj(i).anno)

                    cmd.CommandText = query
                    cmd.Transaction = trans
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                    cmd = Nothing

                End With


            Next


            ' The commit is reached only after every update above has run without error, and
            ' risultato becomes True only after the connection is closed.
            trans.Commit()
            trans.Dispose()
            trans = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            risultato = True

        Catch ex As Exception

            ' trans is Nothing when BeginTransaction itself failed; the inner Try swallows a
            ' failing rollback so the connection is still closed.
            If Not IsNothing(trans) Then
                Try
                    trans.Rollback()
                Catch
                End Try
            End If
            conn.Close()
            conn.Dispose()
            conn = Nothing

            risultato = False

            ' The error is shown to the user and reported as False, so the caller never receives
            ' an exception from inside the Try.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try

        Return risultato

    End Function

End Class
