' Updates, inside one OleDb transaction, the warehouse rows of a third-party milling: the olive
' unload, the oil load and unload, the pomace and water loads, and then the milling quantities on
' a list of rows. Each single movement is skipped when it is Nothing. Before the oil load is
' written, a container stock check can warn the user and ask whether to go on. A No answer rolls
' back and returns False. An exception also rolls back, shows its message and returns False, while
' reaching the end commits every update and returns True.
Partial Public Class manager_tabella_movimenti_magazzino
    ''' <summary>
    ''' The five movement arguments may each be Nothing, but obj must be a list, since its Count is
    ''' read; the result is True only once the commit has run.
    ''' </summary>
    Public Function aggiorna_molitura_contoterzi(ByVal objscarico_olive As tabella_movimenti_magazzino, ByVal objcarico_olio As tabella_movimenti_magazzino, ByVal objscarico_olio As tabella_movimenti_magazzino, ByVal objcarico_sansa As tabella_movimenti_magazzino, ByVal objcarico_acqua As tabella_movimenti_magazzino, ByVal obj As List(Of tabella_movimenti_magazzino)) As Boolean
        ' query is shared class state; it is overwritten by each statement below, so afterwards it
        ' holds the last SQL text built.
        query = ""
        Dim ret As Boolean = False
        Dim trans As System.Data.OleDb.OleDbTransaction = Nothing
        Dim con As New System.Data.OleDb.OleDbConnection
        con.ConnectionString = stringa_di_connesione
        con.Open()
        Try
            ' Every command below is enlisted in this one transaction, so either all updates are
            ' committed at the end or the Catch rolls all of them back.
            trans = con.BeginTransaction(IsolationLevel.ReadUncommitted)
            ' The olive unload is found not by its own row id but by milling trace id, year and
            ' nomenclature key, so every row sharing those three values gets the same values.
            If IsNothing(objscarico_olive) = False Then
                Dim cmd As New OleDb.OleDbCommand
                cmd.Connection = con
                query = "UPDATE magazzino SET idop_causale=@idop_causale,nop=@nop,data_operazione=@data_operazione,resa_olio_1=@resa_olio_1,resa_sansa_1=@resa_sansa_1,resa_acqua_1=@resa_acqua_1,dataop1=@dataop1,prezzo_netto=@prezzo_netto " & _
                        " WHERE idtracciamol=@idtracciamol AND anno=@anno AND fk_nomeclatore=@fk_nomeclatore"
                With objscarico_olive
                    ' OleDb binds parameters by position, so these calls must keep the order of
                    ' the placeholders in query; adding or moving a column means moving its
                    ' parameter too.
                    aggiungi_parametro(cmd, "@idop_causale", OleDb.OleDbType.Integer, .cod_operazione_causale)
                    aggiungi_parametro(cmd, "@nop", OleDb.OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(cmd, "@data_operazione", OleDb.OleDbType.Date, .data_operazione)
                    aggiungi_parametro(cmd, "@resa_olio_1", OleDb.OleDbType.Double, .resa_olio)
                    aggiungi_parametro(cmd, "@resa_sansa_1", OleDb.OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(cmd, "@resa_acqua_1", OleDb.OleDbType.Double, .resa_acqua)
                    ' dataop1 gets only the day, formatted dd/MM/yyyy, while data_operazione above
                    ' keeps the full value with its time.
                    aggiungi_parametro(cmd, "@dataop1", OleDb.OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                    aggiungi_parametro(cmd, "@prezzo_netto", OleDb.OleDbType.Double, .prezzo_netto)
                    aggiungi_parametro(cmd, "@idtracciamol", OleDb.OleDbType.Integer, .id_traccia_molitura)
                    aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, .anno)
                    aggiungi_parametro(cmd, "@fk_nomeclatore", OleDb.OleDbType.Integer, .fk_nomeclatore)
                End With
                cmd.CommandText = query
                cmd.Transaction = trans
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cmd = Nothing
            End If

            If IsNothing(objcarico_olio) = False Then
                ' The stock check runs only when the movement has not switched it off and names a
                ' container; fk_recipiente of zero or less goes straight to the update.
                If objcarico_olio.disattiva_controllo_giacenza_articoli = False Then
                    If objcarico_olio.fk_recipiente > 0 Then
                        Dim objgiacenza As New tabella_recipienti
                        Dim manager_recipienti As New manager_tabella_recipienti(stringa_di_connesione)
                        Dim data_giacenza_al As New Date
                        ' A time of exactly 00:00 is read as "no time given" and the check uses
                        ' the end of that day. For example, 15/11 00:00 becomes 15/11 23:59, so
                        ' movements later that day count; 15/11 10:30 is used as is.
                        If objcarico_olio.data_operazione.ToString("HH:mm") = "00:00" Then
                            data_giacenza_al = CDate(objcarico_olio.data_operazione.ToString("dd/MM/yyyy") & " 23:59")
                        Else
                            data_giacenza_al = objcarico_olio.data_operazione
                        End If
                        ' The container's stock is asked for at that moment; a Nothing result
                        ' skips all three checks below.
                        objgiacenza = manager_recipienti.dettagli_giacenza_al(data_giacenza_al, objcarico_olio.fk_recipiente, True)
                        manager_recipienti = Nothing
                        If IsNothing(objgiacenza) = False Then
                            ' The article check runs only when the container already holds an
                            ' article (fk_articolo above zero). An empty container accepts any
                            ' article.
                            If objgiacenza.fk_articolo > 0 Then
                                If objgiacenza.fk_articolo <> objcarico_olio.fk_articolo Then
                                    ' Each check warns and then asks a Yes/No question. Yes moves
                                    ' on to the next check. No rolls back and returns False before
                                    ' any update of this call has been executed, so nothing is
                                    ' written.
                                    MsgBox("Attenzione l'articolo selezionato non è presente", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
                                    Dim i As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                    If i = vbNo Then
                                        objgiacenza = Nothing
                                        ret = False
                                        trans.Rollback()
                                        con.Close()
                                        con = Nothing
                                        Return ret
                                    End If
                                End If
                            End If
                            ' The vintage is compared only when the movement carries a non-empty
                            ' annata; this check does not depend on the article check above.
                            If objcarico_olio.annata <> "" Then
                                If objgiacenza.annata <> objcarico_olio.annata Then
                                    MsgBox("Attenzione l'annata selezionato non è presente", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
                                    Dim i As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                    If i = vbNo Then
                                        objgiacenza = Nothing
                                        ret = False
                                        trans.Rollback()
                                        con.Close()
                                        con = Nothing
                                        Return ret
                                    End If
                                End If
                            End If
                            ' A load larger than the container's availability warns. For example,
                            ' carico 120 against disponibilità 100 asks the user, while carico 100
                            ' against 100 passes silently.
                            If objcarico_olio.carico > objgiacenza.disponibilità Then
                                MsgBox("Attenzione la quantità supera la disponibilità", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
                                Dim i As Integer = MsgBox("Voui proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                                If i = vbNo Then
                                    objgiacenza = Nothing
                                    ret = False
                                    trans.Rollback()
                                    con.Close()
                                    con = Nothing
                                    Return ret
                                End If
                            End If
                            objgiacenza = Nothing
                        End If
                    End If
                End If

            Dim cmd As New OleDb.OleDbCommand
            cmd.Connection = con
            ' The oil load is matched by its own id_magazzino and anno, unlike the olive unload,
            ' and it is the only update here that writes carico together with annata.
            query = "UPDATE magazzino SET idop_causale=@idop_causale,nop=@nop,data_operazione=@data_operazione, carico=@carico,resa_olio_1=@resa_olio_1,resa_sansa_1=@resa_sansa_1,resa_acqua_1=@resa_acqua_1,dataop1=@dataop1,annata=@annata,prezzo_netto=@prezzo_netto " & _
                    "WHERE id_magazzino=@id_magazzino AND anno=@anno"

            With objcarico_olio
                aggiungi_parametro(cmd, "@idop_causale", OleDb.OleDbType.Integer, .cod_operazione_causale)
                aggiungi_parametro(cmd, "@nop", OleDb.OleDbType.Integer, .numero_operazione)
                aggiungi_parametro(cmd, "@data_operazione", OleDb.OleDbType.Date, .data_operazione)
                aggiungi_parametro(cmd, "@carico", OleDb.OleDbType.Double, .carico)
                aggiungi_parametro(cmd, "@resa_olio_1", OleDb.OleDbType.Double, .resa_olio)
                aggiungi_parametro(cmd, "@resa_sansa_1", OleDb.OleDbType.Double, .resa_sansa)
                aggiungi_parametro(cmd, "@resa_acqua_1", OleDb.OleDbType.Double, .resa_acqua)
                aggiungi_parametro(cmd, "@dataop1", OleDb.OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                ' Appending an empty string turns a Nothing annata into empty text, so the
                ' parameter is never Nothing.
                aggiungi_parametro(cmd, "@annata", OleDb.OleDbType.VarChar, .annata & "")
                aggiungi_parametro(cmd, "@prezzo_netto", OleDb.OleDbType.Double, .prezzo_netto)
                aggiungi_parametro(cmd, "@id_magazzino", OleDb.OleDbType.Integer, .id_magazzino)
                aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, .anno)
            End With
            cmd.CommandText = query
            cmd.Transaction = trans
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            End If

            ' The oil unload has the same shape as the oil load but writes scarico instead of
            ' carico, and it has no stock check.
            If IsNothing(objscarico_olio) = False Then
                Dim cmd As New OleDb.OleDbCommand
                cmd.Connection = con
                query = "UPDATE magazzino SET idop_causale=@idop_causale,nop=@nop,data_operazione=@data_operazione,scarico=@scarico,resa_olio_1=@resa_olio_1,resa_sansa_1=@resa_sansa_1,resa_acqua_1=@resa_acqua_1,dataop1=@dataop1,annata=@annata,prezzo_netto=@prezzo_netto " & _
                    "WHERE id_magazzino=@id_magazzino AND anno=@anno"

                With objscarico_olio
                    aggiungi_parametro(cmd, "@idop_causale", OleDb.OleDbType.Integer, .cod_operazione_causale)
                    aggiungi_parametro(cmd, "@nop", OleDb.OleDbType.Integer, .numero_operazione)
                    aggiungi_parametro(cmd, "@data_operazione", OleDb.OleDbType.Date, .data_operazione)
                    aggiungi_parametro(cmd, "@scarico", OleDb.OleDbType.Double, .scarico)
                    aggiungi_parametro(cmd, "@resa_olio_1", OleDb.OleDbType.Double, .resa_olio)
                    aggiungi_parametro(cmd, "@resa_sansa_1", OleDb.OleDbType.Double, .resa_sansa)
                    aggiungi_parametro(cmd, "@resa_acqua_1", OleDb.OleDbType.Double, .resa_acqua)
                    aggiungi_parametro(cmd, "@dataop1", OleDb.OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                    aggiungi_parametro(cmd, "@annata", OleDb.OleDbType.VarChar, .annata & "")
                    aggiungi_parametro(cmd, "@prezzo_netto", OleDb.OleDbType.Double, .prezzo_netto)
                    aggiungi_parametro(cmd, "@id_magazzino", OleDb.OleDbType.Integer, .id_magazzino)
                    aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, .anno)
                End With
                cmd.CommandText = query
                cmd.Transaction = trans
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cmd = Nothing
            End If

            If IsNothing(objcarico_sansa) = False Then
                ' Pomace and water loads are written only when they carry a milling trace id above
                ' zero. They are matched like the olive unload, and only causal, number, dates and
                ' carico change.
                If objcarico_sansa.id_traccia_molitura > 0 Then
                    Dim cmd As New OleDb.OleDbCommand
                    cmd.Connection = con
                    query = "UPDATE magazzino SET idop_causale=@idop_causale,nop=@nop,data_operazione=@data_operazione,carico=@carico,dataop1=@dataop1 " & _
                            "WHERE idtracciamol=@idtracciamol AND anno=@anno AND fk_nomeclatore=@fk_nomeclatore"
                    With objcarico_sansa
                        aggiungi_parametro(cmd, "@idop_causale", OleDb.OleDbType.Integer, .cod_operazione_causale)
                        aggiungi_parametro(cmd, "@nop", OleDb.OleDbType.Integer, .numero_operazione)
                        aggiungi_parametro(cmd, "@data_operazione", OleDb.OleDbType.Date, .data_operazione)
                        aggiungi_parametro(cmd, "@carico", OleDb.OleDbType.Double, .carico)
                        aggiungi_parametro(cmd, "@dataop1", OleDb.OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                        aggiungi_parametro(cmd, "@idtracciamol", OleDb.OleDbType.Integer, .id_traccia_molitura)
                        aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, .anno)
                        aggiungi_parametro(cmd, "@fk_nomeclatore", OleDb.OleDbType.Integer, .fk_nomeclatore)
                    End With
                    cmd.CommandText = query
                    cmd.Transaction = trans
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                    cmd = Nothing
                End If
            End If

            If IsNothing(objcarico_acqua) = False Then
                ' This has the same rule as the pomace load above: no trace id means the water row
                ' is left untouched.
                If objcarico_acqua.id_traccia_molitura > 0 Then
                    Dim cmd As New OleDb.OleDbCommand
                    cmd.Connection = con
                    query = "UPDATE magazzino SET idop_causale=@idop_causale,nop=@nop,data_operazione=@data_operazione,carico=@carico,dataop1=@dataop1 " & _
                            "WHERE idtracciamol=@idtracciamol AND anno=@anno AND fk_nomeclatore=@fk_nomeclatore"
                    With objcarico_acqua
                        aggiungi_parametro(cmd, "@idop_causale", OleDb.OleDbType.Integer, .cod_operazione_causale)
                        aggiungi_parametro(cmd, "@nop", OleDb.OleDbType.Integer, .numero_operazione)
                        aggiungi_parametro(cmd, "@data_operazione", OleDb.OleDbType.Date, .data_operazione)
                        aggiungi_parametro(cmd, "@carico", OleDb.OleDbType.Double, .carico)
                        aggiungi_parametro(cmd, "@dataop1", OleDb.OleDbType.Date, .data_operazione.ToString("dd/MM/yyyy"))
                        aggiungi_parametro(cmd, "@idtracciamol", OleDb.OleDbType.Integer, .id_traccia_molitura)
                        aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, .anno)
                        aggiungi_parametro(cmd, "@fk_nomeclatore", OleDb.OleDbType.Integer, .fk_nomeclatore)
                    End With
                    cmd.CommandText = query
                    cmd.Transaction = trans
                    cmd.ExecuteNonQuery()
                    cmd.Dispose()
                    cmd = Nothing
                End If
            End If

            ' For each row in obj the milling quantities, date, article and vintage are stamped on
            ' the row with the same id_magazzino and anno. An empty list writes nothing here but
            ' still reaches the commit.
            For i As Integer = 0 To obj.Count - 1
                Dim cmd As New OleDb.OleDbCommand
                cmd.Connection = con
                query = "UPDATE magazzino SET qtaolio=@qtaolio,qtasansa=@qtasansa,qtaacqua=@qtaacqua,datamol=@datamol,fkartmol=@fkartmol,annatamol=@annatamol " & _
                        "WHERE id_magazzino=@id_magazzino AND anno=@anno"
                With obj
                    aggiungi_parametro(cmd, "@qtaolio", OleDb.OleDbType.Double, obj(i).qta_olio)
                    aggiungi_parametro(cmd, "@qtasansa", OleDb.OleDbType.Double, obj(i).qta_sansa)
                    aggiungi_parametro(cmd, "@qtaacqua", OleDb.OleDbType.Double, obj(i).qta_acqua)
                    ' When data_molitura does not read as a date, the column is set to a database
                    ' null instead of a date.
                    If IsDate(obj(i).data_molitura) = True Then
                        aggiungi_parametro(cmd, "@datamol", OleDb.OleDbType.Date, obj(i).data_molitura)
                    Else
                        ' The null is still added at this point so that the positional parameters
                        ' after it stay aligned with their placeholders.
                        cmd.Parameters.AddWithValue("@datamol", DBNull.Value)
                    End If
                    aggiungi_parametro(cmd, "@fkartmol", OleDb.OleDbType.Integer, obj(i).fkarticolo_molitura)
                    aggiungi_parametro(cmd, "@annatamol", OleDb.OleDbType.VarChar, obj(i).annata_molitura & "")
                    aggiungi_parametro(cmd, "@id_magazzino", OleDb.OleDbType.Integer, obj(i).id_magazzino)
                    aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, obj(i).anno)
                End With
                cmd.CommandText = query
                cmd.Transaction = trans
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cmd = Nothing
            Next

            ' The commit is reached only when every update above ran without an exception; only
            ' then is the result set to True.
            trans.Commit()
            trans.Dispose()
            trans = Nothing
            con.Close()
            con.Dispose()
            con = Nothing
            ret = True
        Catch ex As Exception
            ' Any failure in the updates, or a Nothing obj, lands here and undoes all updates made
            ' in this call, so no partial milling is left in the table.
            trans.Rollback()
            con.Close()
            con.Dispose()
            con = Nothing
            ret = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
        Return ret
    End Function
End Class
