' Data access for the shared manager_bancadati class over the open OleDb connection objcn. It
' reads a document's payment schedule rows, inserts and lists passive invoices in fatturapassive,
' flags them as viewed or accounted, and reads or updates one row of search settings. Every method
' first checks that objcn is open, and enlists its command in objTr whenever that transaction is
' set. The list of unseen, unaccounted invoices also marks what it returns as viewed, so a second
' call does not return those rows again. Most failures show a message box and return Nothing or
' False; the insert returns False without a message.
Imports System.Data.OleDb
Imports ixtelio
Imports licenza
Imports System.IO
Partial Public Class manager_bancadati
    Inherits Database

    ''' <summary>
    ''' Elenco record tabella documenti tipo pagamento
    ''' </summary>
    Public Function elenco_record_tabella_righePagamento(obj As model_pagamenti) As List(Of model_pagamenti)
        ' Stays Nothing when the connection is closed or an exception occurs, so callers can tell
        ' a failure from an empty list.
        elenco_record_tabella_righePagamento = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then

                ' The LEFT JOIN keeps payment rows that have no matching risorsa; for those rows
                ' riso is NULL and becomes an empty string further down.
                Dim stringa As String = "SELECT id_riepilogo,scadenza,dtinc,entrate,uscite,saldata,modalitapag,fkrisorsa,risorsa.dsrisorsa AS riso,commento FROM riepilogo_scadenza_pagamento_documenti LEFT JOIN risorsa ON risorsa.idrisorsa=riepilogo_scadenza_pagamento_documenti.fkrisorsa WHERE fk_testata=@fk_testata AND anno=@anno"
                Dim cmd As New OleDb.OleDbCommand


                ' OleDb binds parameters by position, not by name, so they are added in the same
                ' order as the placeholders appear: fk_testata first, then anno.
                aggiungi_parametro(cmd, "@fk_testata", OleDbType.Integer, obj.fk_testata)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)

                cmd.CommandText = stringa
                ' When a transaction is open on the connection, the command must be enlisted in it
                ' or OleDb refuses to run it.
                If IsNothing(objTr) = False Then
                    cmd.Transaction = objTr
                End If

                cmd.Connection = objcn
                reader = cmd.ExecuteReader

                cmd = Nothing
                Dim strutturaRecord As New List(Of model_pagamenti)
                If reader.HasRows Then

                    While (reader.Read())
                        Dim rowCliente As New model_pagamenti
                        With rowCliente
                            .id_riepilogo_scadenza = reader("id_riepilogo")
                            .scadenza = reader("scadenza")
                            .data_incasso = reader("dtinc")
                            ' A NULL or non-numeric amount becomes 0, so the comparisons below
                            ' always work on numbers.
                            If IsNumeric(reader("entrate")) = True Then
                                .entrate = reader("entrate")
                            Else
                                .entrate = 0
                            End If
                            If IsNumeric(reader("uscite")) = True Then
                                .uscite = reader("uscite")
                            Else
                                .uscite = 0
                            End If
                            ' importo is filled only when exactly one side is non-zero. For
                            ' example, entrate 150 and uscite 0 gives importo 150, and entrate 0
                            ' and uscite 80 gives 80. When both are zero or both are non-zero,
                            ' importo keeps whatever value the model already holds.
                            If .entrate <> 0 And .uscite = 0 Then
                                .importo = .entrate
                            End If
                            If .uscite <> 0 And .entrate = 0 Then
                                .importo = .uscite
                            End If

                            .saldata = reader("saldata")
                            .modalita_pagamento = reader("modalitapag").ToString
                            ' A missing resource key becomes 0 rather than NULL.
                            If IsNumeric(reader("fkrisorsa")) = True Then
                                .fkrisorsa = reader("fkrisorsa")
                            Else
                                .fkrisorsa = 0
                            End If
                            .risorsa = reader("riso").ToString
                            .annotazione = reader("commento").ToString
                        End With
                        strutturaRecord.Add(rowCliente)
                        rowCliente = Nothing

                    End While
                End If

                ' The reader is closed before returning because the connection can serve only one
                ' open reader, and later commands on objcn would fail while it stays open.
                reader.Close()
                reader = Nothing

                ' Holds an empty list, not Nothing, when the query matched no rows.
                elenco_record_tabella_righePagamento = strutturaRecord
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' Closes the reader on failure so that it does not keep the shared connection busy.
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            MsgBox(ex.Message & " - elenco_record_tabella_righePagamento", MsgBoxStyle.Critical, "DrateZo")
            elenco_record_tabella_righePagamento = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Inserimento record tabella
    ''' </summary>
    ''' <param name="obj">oggetto da inserire</param>
    Public Function inserimento_record_tabella_fatture_passive(obj As modelFatturePassive) As Boolean
        ' True only when exactly one row was inserted; every other outcome leaves it False.
        inserimento_record_tabella_fatture_passive = False

        Try
            If objcn.State = ConnectionState.Open Then

                Dim stringa As String = ""
                stringa = "INSERT INTO fatturapassive (id,idsdi,datacreazione,data,numero,denominazione,xmlname,pathXml,stato,contabilizza,anno,visualizzate) VALUES (@id,@idsdi,@datacreazione,@data,@numero,@denominazione,@xmlname,@pathXml,@stato,@contabilizza,@anno,@visualizzate)"
                Dim cmd As New OleDb.OleDbCommand(stringa, objcn)
                ' Appending "" turns a Nothing string into an empty string, so text columns
                ' receive "" instead of NULL.
                aggiungi_parametro(cmd, "@id", OleDbType.VarChar, obj.id & "")
                aggiungi_parametro(cmd, "@idsdi", OleDbType.VarChar, obj.idsdi & "")
                aggiungi_parametro(cmd, "@datacreazione", OleDbType.Date, obj.datacreazione)
                aggiungi_parametro(cmd, "@data", OleDbType.Date, obj.data)
                aggiungi_parametro(cmd, "@numero", OleDbType.VarChar, obj.numero & "")
                aggiungi_parametro(cmd, "@denominazione", OleDbType.VarChar, obj.denominazione & "")
                aggiungi_parametro(cmd, "@xmlname", OleDbType.VarChar, obj.xmlname & "")
                aggiungi_parametro(cmd, "@pathXml", OleDbType.VarChar, obj.pathXml & "")
                aggiungi_parametro(cmd, "@stato", OleDbType.VarChar, obj.stato & "")
                aggiungi_parametro(cmd, "@contabilizza", OleDbType.Boolean, obj.contabilizza)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
                aggiungi_parametro(cmd, "@visualizzate", OleDbType.Boolean, obj.visualizzate)

                If IsNothing(objTr) = False Then
                    cmd.Transaction = objTr
                End If
                ' ExecuteNonQuery returns the number of rows affected; anything other than 1
                ' counts as failure.
                Dim i As Integer = cmd.ExecuteNonQuery
                cmd = Nothing

                If i = 1 Then
                    inserimento_record_tabella_fatture_passive = True
                End If

            Else
                function_dll.msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            ' The exception is swallowed with no message, so the caller sees only False.
            inserimento_record_tabella_fatture_passive = False
        End Try
    End Function

    ''' <summary>
    ''' Elenca i record della tabella fatture passive
    ''' </summary>
    Public Function elenco_record_tabella_fatture_passivedaVisualizzare() As List(Of modelFatturePassive)
        elenco_record_tabella_fatture_passivedaVisualizzare = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then

                ' Returns invoices that are neither viewed nor accounted, oldest creation date
                ' first.
                Dim stringa As String = "SELECT id,idsdi,datacreazione,data,numero,denominazione,xmlname,pathXml,stato,contabilizza,anno,visualizzate FROM fatturapassive WHERE visualizzate=False and contabilizza=false ORDER BY datacreazione"
                Dim cmd As New OleDb.OleDbCommand

                cmd.CommandText = stringa
                If IsNothing(objTr) = False Then
                    cmd.Transaction = objTr
                End If

                cmd.Connection = objcn
                reader = cmd.ExecuteReader

                cmd = Nothing
                Dim strutturaRecord As New List(Of modelFatturePassive)
                If reader.HasRows Then

                    While (reader.Read())
                        Dim rowCliente As New modelFatturePassive
                        With rowCliente
                            .id = reader("id").ToString
                            .idsdi = reader("idsdi").ToString
                            .datacreazione = reader("datacreazione")
                            .data = reader("data")
                            .numero = reader("numero").ToString
                            .denominazione = reader("denominazione").ToString
                            .xmlname = reader("xmlname").ToString
                            .pathXml = reader("pathXml").ToString
                            .stato = reader("stato").ToString
                            ' anno and contabilizza are assigned straight from the reader, so they
                            ' rely on those columns holding values of the matching types.
                            .anno = reader("anno")
                            .contabilizza = reader("contabilizza")

                        End With
                        strutturaRecord.Add(rowCliente)
                        rowCliente = Nothing

                    End While
                End If

                reader.Close()
                reader = Nothing

                ' The rows are marked as viewed only after the reader is closed, because the
                ' update runs on the same connection. Without this step the same invoices would
                ' come back on every call.
                If strutturaRecord.Count > 0 Then
                    aggiornamento_record_tabella_fatture_passivevisualizza(strutturaRecord)
                End If


                ' The returned list still reflects the state before marking, because the models'
                ' visualizzate is not filled from the reader.
                elenco_record_tabella_fatture_passivedaVisualizzare = strutturaRecord
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            MsgBox(ex.Message & " - elenco_record_tabella_fatture_passivedaVisualizzare", MsgBoxStyle.Critical, "DrateZo")
            elenco_record_tabella_fatture_passivedaVisualizzare = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Elenca i record della tabella fatture passive
    ''' </summary>
    Public Function elenco_record_tabella_fatture_passive(dataCreazione As Boolean, dal As Date, al As Date, filtro As String) As List(Of modelFatturePassive)
        elenco_record_tabella_fatture_passive = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then

                Dim stringa As String = "SELECT id,idsdi,datacreazione,data,numero,denominazione,xmlname,pathXml,stato,contabilizza,anno,visualizzate FROM fatturapassive"
                ' dataCreazione chooses which column the range applies to: False filters on the
                ' invoice date, True on the creation date.
                If dataCreazione = False Then
                    ' Dates are written into the SQL as #MM/dd/yyyy# literals, month first. Only
                    ' the date part of dal and al is used, and BETWEEN includes both ends, so the
                    ' range runs from midnight of dal to midnight of al.
                    stringa &= " WHERE data BETWEEN  #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "#"
                Else
                    stringa &= " WHERE datacreazione BETWEEN  #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "#"
                End If
                ' Only these two exact filtro values add a condition; any other text returns
                ' invoices in both states.
                If filtro = "Da contabilizzare" Then
                    stringa &= " AND contabilizza=False"
                End If
                If filtro = "Contabilizzate" Then
                    stringa &= " AND contabilizza=True"
                End If

                stringa &= " ORDER BY datacreazione"


                Dim cmd As New OleDb.OleDbCommand

                cmd.CommandText = stringa
                If IsNothing(objTr) = False Then
                    cmd.Transaction = objTr
                End If

                cmd.Connection = objcn
                reader = cmd.ExecuteReader

                cmd = Nothing
                Dim strutturaRecord As New List(Of modelFatturePassive)
                If reader.HasRows Then

                    While (reader.Read())
                        Dim rowCliente As New modelFatturePassive
                        With rowCliente
                            .id = reader("id").ToString
                            .idsdi = reader("idsdi").ToString
                            .datacreazione = reader("datacreazione")
                            .data = reader("data")
                            .numero = reader("numero").ToString
                            .denominazione = reader("denominazione").ToString
                            .xmlname = reader("xmlname").ToString
                            .pathXml = reader("pathXml").ToString
                            .stato = reader("stato").ToString
                            .anno = reader("anno")
                            .contabilizza = reader("contabilizza")

                        End With
                        strutturaRecord.Add(rowCliente)
                        rowCliente = Nothing

                    End While
                End If

                reader.Close()
                reader = Nothing

                elenco_record_tabella_fatture_passive = strutturaRecord
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            MsgBox(ex.Message & " - elenco_record_tabella_fatture_passive", MsgBoxStyle.Critical, "DrateZo")
            elenco_record_tabella_fatture_passive = Nothing
        End Try

    End Function

    ''' <summary>
    '''  visualizzazzione record tabella
    ''' </summary>
    Private Sub aggiornamento_record_tabella_fatture_passivevisualizza(obj As List(Of modelFatturePassive))

        Try
            If objcn.State = ConnectionState.Open Then
                ' Issues one UPDATE per invoice. If one of them throws, the loop stops there; rows
                ' updated earlier stay updated unless the caller rolls back objTr.
                For index = 0 To obj.Count - 1
                    Dim stringa As String = "UPDATE fatturapassive SET visualizzate=@visualizzate WHERE id=@id"

                    Dim cmd As New OleDb.OleDbCommand(stringa, objcn)

                    ' Always sets the flag to True; this method never clears it.
                    aggiungi_parametro(cmd, "@visualizzate", OleDbType.Boolean, True)
                    aggiungi_parametro(cmd, "@id", OleDbType.VarChar, obj(index).id & "")

                    If IsNothing(objTr) = False Then
                        cmd.Transaction = objTr
                    End If

                    ' The affected row count is ignored, so an id with no match passes silently.
                    cmd.ExecuteNonQuery()
                    cmd = Nothing

                Next
            Else
                function_dll.msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            MsgBox(ex.Message & " - aggiornamento_record_tabella_righePagamento", MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Marks one invoice as accounted by its id. Returns True only if exactly one row changed, so
    ''' an unknown id returns False without raising an error.
    ''' </summary>
    Public Function aggiornamento_record_tabella_fatture_passiveContabilizza(obj As modelFatturePassive) As Boolean
        aggiornamento_record_tabella_fatture_passiveContabilizza = False

        Try
            If objcn.State = ConnectionState.Open Then

                Dim stringa As String = "UPDATE fatturapassive SET contabilizza=@contabilizza WHERE id=@id"

                Dim cmd As New OleDb.OleDbCommand(stringa, objcn)

                ' The flag is always set to True, whatever obj.contabilizza holds; only obj.id is
                ' read from the argument.
                aggiungi_parametro(cmd, "@contabilizza", OleDbType.Boolean, True)
                aggiungi_parametro(cmd, "@id", OleDbType.VarChar, obj.id & "")

                If IsNothing(objTr) = False Then
                    cmd.Transaction = objTr
                End If

                Dim i As Integer = cmd.ExecuteNonQuery
                cmd = Nothing

                If i = 1 Then
                    aggiornamento_record_tabella_fatture_passiveContabilizza = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            aggiornamento_record_tabella_fatture_passiveContabilizza = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_fatture_passiveContabilizza", MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function

    ''' <summary>
    ''' Aggiorna record tabella
    ''' </summary>
    Public Function aggiornamento_record_tabella_impostazioniRicerca(obj As modelImpostazioniRicerca) As Boolean
        aggiornamento_record_tabella_impostazioniRicerca = False

        Try
            If objcn.State = ConnectionState.Open Then

                ' dal, al and path are all stored as text, and the row to change is chosen by the
                ' integer id.
                Dim stringa As String = "UPDATE impostazionricerca SET dal=@dal,al=@al,path=@path WHERE id=@id "

                Dim cmd As New OleDb.OleDbCommand(stringa, objcn)
                ' Nothing values become empty strings, so clearing a setting writes "" rather than
                ' NULL.
                aggiungi_parametro(cmd, "@dal", OleDbType.VarChar, obj.dal & "")
                aggiungi_parametro(cmd, "@al", OleDbType.VarChar, obj.al & "")
                aggiungi_parametro(cmd, "@path", OleDbType.VarChar, obj.path & "")
                aggiungi_parametro(cmd, "@id", OleDbType.Integer, obj.id)

                If IsNothing(objTr) = False Then
                    cmd.Transaction = objTr
                End If

                Dim i As Integer = cmd.ExecuteNonQuery
                cmd = Nothing

                ' Returns False when no row has this id; no row is created.
                If i = 1 Then
                    aggiornamento_record_tabella_impostazioniRicerca = True
                End If
            Else
                function_dll.msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            aggiornamento_record_tabella_impostazioniRicerca = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_impostazioniRicerca", MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function

    ''' <summary>
    ''' dettagli record
    ''' </summary>
    ''' <param name="obj">oggetto da ricercare</param>
    Public Function dettagli_record_tabella_impostazioniRicerca(obj As modelImpostazioniRicerca) As modelImpostazioniRicerca
        dettagli_record_tabella_impostazioniRicerca = Nothing

        Try
            If objcn.State = ConnectionState.Open Then
                ' Looks up the settings row by obj.id alone; the other fields of the argument are
                ' not used.
                Dim stringa As String = "SELECT dal,al,path FROM impostazionricerca  WHERE id=@id"
                Dim cmd As New OleDb.OleDbCommand(stringa, objcn)
                aggiungi_parametro(cmd, "@id", OleDbType.Integer, obj.id)
                cmd.Connection = objcn
                If IsNothing(objTr) = False Then
                    cmd.Transaction = objTr
                End If

                Dim reader As OleDbDataReader = cmd.ExecuteReader
                cmd = Nothing

                ' A fresh model is returned even when no row matches, so a missing id yields an
                ' object with default fields rather than Nothing. Its id is not copied from the
                ' argument.
                Dim objRecord As New modelImpostazioniRicerca

                If reader.HasRows Then
                    ' Reads only the first row; any further matches are ignored.
                    reader.Read()

                    With objRecord
                        ' ToString turns NULL columns into empty strings, matching how the update
                        ' writes empty values.
                        .dal = reader("dal").ToString
                        .al = reader("al").ToString
                        .path = reader("path").ToString
                    End With

                End If

                reader.Close()
                reader = Nothing

                ' Returns Nothing only when the connection is closed or an exception occurred.
                dettagli_record_tabella_impostazioniRicerca = objRecord
                objRecord = Nothing
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - dettagli_record_tabella_impostazioniRicerca", MsgBoxStyle.Critical, "DrateZo")
            ' Unlike the list methods, this one does not close the reader on failure.
            dettagli_record_tabella_impostazioniRicerca = Nothing
        End Try
    End Function

End Class
