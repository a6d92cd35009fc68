''' <summary>
''' Records which warehouse movements fed a sale, using OleDb and the connection string given to the
''' constructor. inserimento_record writes one tracciabilita_frantoio row per source movement and
''' sets moltrac on it. It then marks the sale movement with vendittracc and its reference, all in
''' one transaction. elimina_record undoes those flags and deletes the rows by reference,
''' elimina_anno_esercizio clears a whole year, and elenco_record reads the rows for a reference
''' back with a running quantity per container. Every method opens and closes its own connection and
''' overwrites the shared query field, so nothing carries over between calls.
''' </summary>
Public Class manager_tabella_tracciabilita_frantoio

    ''' <summary>
    ''' Holds the SQL text of the command being built; each method rewrites it from scratch before
    ''' use, so a previous call's text never leaks into the next.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Only stored here; each method builds a fresh connection from it, so no connection stays open
    ''' between calls.
    ''' </summary>
    Private stringa_di_connesione As String

    Public Sub New(ByVal connection_string As String)
        Me.stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Deletes every traceability row whose annomag equals the given year, inside a transaction. It
    ''' returns True once committed, even when no row matched, because the affected-row count is not
    ''' checked. On any exception it rolls back, closes the connection, shows the message and
    ''' returns False.
    ''' </summary>
    Public Function elimina_anno_esercizio(ByVal anno_esercizio As Integer) As Boolean
        Dim eseguito As Boolean = False
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione As OleDb.OleDbConnection = Nothing
        Try

            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = Me.stringa_di_connesione
            connessione.Open()

            ' The delete runs under this transaction so that a failure undoes it through the
            ' Rollback in the Catch block.
            transazione = connessione.BeginTransaction

            Dim comand As New System.Data.OleDb.OleDbCommand

            comand.Connection = connessione
            Me.query = "DELETE FROM tracciabilita_frantoio "
            Me.query += " WHERE annomag=" & anno_esercizio

            comand.CommandText = Me.query
            comand.Transaction = transazione
            comand.ExecuteNonQuery()

            transazione.Commit()
            comand.Dispose()
            comand = Nothing

            transazione.Dispose()
            transazione = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

            eseguito = True

        Catch ex As Exception
            ' transazione is still Nothing when Open or BeginTransaction failed, so a rollback is
            ' attempted only once a transaction exists.
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            If connessione IsNot Nothing Then
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
            End If
            eseguito = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Elimina record")
        End Try

        Return eseguito
    End Function

    ''' <summary>
    ''' Creates the table with the five columns that inserimento_record fills. Any error from CREATE
    ''' TABLE, such as the table already existing, yields False with no message shown.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim eseguito As Boolean = False

        Dim connessione As New OleDb.OleDbConnection
        connessione.ConnectionString = Me.stringa_di_connesione
        connessione.Open()

        Try
            ' stringarif is limited to 250 characters; the reference strings passed to the insert,
            ' delete and list methods must fit within that.
            Me.query = "CREATE TABLE tracciabilita_frantoio (fkidmag INTEGER,annomag INTEGER,stringarif VARCHAR(250),fkrecmag INTEGER,fkrecmagdest INTEGER)"
            Dim comand As New OleDb.OleDbCommand(Me.query, connessione)
            comand.ExecuteNonQuery()
            comand = Nothing

            connessione.Close()
            connessione = Nothing
            eseguito = True
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
            eseguito = False
        End Try

        Return eseguito
    End Function

    ''' <summary>
    ''' Writes one row per item and flags its source movement, then flags the sale movement
    ''' (idvendita, annovendita) and stores stringadirif on it, all in one transaction. The rows
    ''' take stringarif from each item, while elimina_record and elenco_record look rows up by the
    ''' reference string. Items must therefore carry the same value as stringadirif for the rows to
    ''' be found later. An empty list runs only the sale update. On error everything rolls back and
    ''' False is returned.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As List(Of tabella_tracciabilita_frantoio), ByVal idvendita As Integer, ByVal annovendita As Integer, ByVal stringadirif As String) As Boolean
        Dim eseguito As Boolean = False
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione As OleDb.OleDbConnection = Nothing
        Try
            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = Me.stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction

            'eseguo il for next 

            For intconta As Integer = 0 To obj.Count - 1
                ' A new command per item keeps the parameters of one insert from piling onto the
                ' next.
                Dim comando As New OleDb.OleDbCommand
                comando.Connection = connessione
                Me.query = "INSERT INTO tracciabilita_frantoio (fkidmag,annomag,stringarif,fkrecmag,fkrecmagdest) VALUES (@fkidmag,@annomag,@stringarif,@fkrecmag,@fkrecmagdest)"

                ' OleDb binds parameters by position, so these calls stay in the same order as the
                ' columns in the INSERT; the integer values pass through CStr before going in as
                ' Integer parameters.
                aggiungi_parametro(comando, "@fkidmag", OleDb.OleDbType.Integer, CStr(obj(intconta).fkidmag))
                aggiungi_parametro(comando, "@annomag", OleDb.OleDbType.Integer, CStr(obj(intconta).annomag))
                ' Appending "" turns a Nothing reference into an empty string, so the column gets
                ' "" rather than a null.
                aggiungi_parametro(comando, "@stringarif", OleDb.OleDbType.VarChar, obj(intconta).stringarif & "")
                aggiungi_parametro(comando, "@fkrecmag", OleDb.OleDbType.Integer, CStr(obj(intconta).fkrecmag))
                aggiungi_parametro(comando, "@fkrecmagdest", OleDb.OleDbType.Integer, CStr(obj(intconta).fkrecmagdest))

                comando.CommandText = Me.query
                comando.Transaction = transazione
                comando.ExecuteNonQuery()
                comando.Dispose()
                comando = Nothing

                ' A movement is identified by id plus year. For example, fkidmag 12 and annomag
                ' 2023 give WHERE id_magazzino=12 AND anno=2023, the same pair elenco_record joins
                ' on.
                Me.query = "UPDATE magazzino SET moltrac=True WHERE id_magazzino=" & obj(intconta).fkidmag & " AND anno=" & obj(intconta).annomag
                Dim comando1 As New OleDb.OleDbCommand
                comando1.Connection = connessione
                comando1.CommandText = Me.query
                comando1.Transaction = transazione
                comando1.ExecuteNonQuery()
                comando1.Dispose()
                comando1 = Nothing
            Next

            'eseguo la vendita
            Me.query = "UPDATE magazzino SET vendittracc=True,rifdoctrac=@rifdoctrac " & " WHERE id_magazzino=" & idvendita & " AND anno=" & annovendita

            ' The reference is bound as a parameter, while the sale's id and year are concatenated
            ' as numbers.
            Dim comando2 As New OleDb.OleDbCommand
            comando2.Connection = connessione
            aggiungi_parametro(comando2, "@rifdoctrac", OleDb.OleDbType.VarChar, stringadirif & "")
            comando2.CommandText = Me.query
            comando2.Transaction = transazione
            comando2.ExecuteNonQuery()
            comando2.Dispose()
            comando2 = Nothing

            ' Committing only here means a failure on any item or on the sale update also undoes
            ' the rows and flags already written in this call.
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            eseguito = True


        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            If connessione IsNot Nothing Then
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
            End If
            eseguito = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try

        Return eseguito
    End Function

    ''' <summary>
    ''' Asks for confirmation first; answering No returns False without touching the database. It
    ''' then deletes every row carrying stringadirif, clears moltrac for each listed item and clears
    ''' the sale's flag and reference, in one transaction. Only the movements in obj get moltrac
    ''' reset, so the list should match the one given at insert time.
    ''' </summary>
    Public Function elimina_record(ByVal obj As List(Of tabella_tracciabilita_frantoio), ByVal idvendita As Integer, ByVal annovendita As Integer, ByVal stringadirif As String) As Boolean
        Dim eseguito As Boolean = False
        Dim risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If risposta = MsgBoxResult.No Then
            eseguito = False
            Return eseguito
        End If

        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione As OleDb.OleDbConnection = Nothing
        Try
            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = Me.stringa_di_connesione
            connessione.Open()

            transazione = connessione.BeginTransaction
            Dim comando As New OleDb.OleDbCommand
            comando.Connection = connessione

            ' The delete matches on the reference alone, so rows with that reference go even if
            ' their movement is not in obj.
            Me.query = "DELETE FROM tracciabilita_frantoio " & " WHERE stringarif=@stringarif"
            aggiungi_parametro(comando, "@stringarif", OleDb.OleDbType.VarChar, stringadirif & "")

            comando.CommandText = Me.query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()

            comando.Dispose()
            comando = Nothing

            'for next
            For i As Integer = 0 To obj.Count - 1
                ' Same id-plus-year key as the insert, here setting moltrac back to False.
                Me.query = "UPDATE magazzino SET moltrac=False WHERE id_magazzino=" & obj(i).fkidmag & " AND anno=" & obj(i).annomag
                Dim comando1 As New OleDb.OleDbCommand
                comando1.Connection = connessione
                comando1.CommandText = Me.query
                comando1.Transaction = transazione
                comando1.ExecuteNonQuery()
                comando1.Dispose()
                comando1 = Nothing
            Next

            ' rifdoctrac is reset to an empty string, matching what the insert stores for a
            ' missing reference.
            Me.query = "UPDATE magazzino SET vendittracc=False,rifdoctrac='' WHERE id_magazzino=" & idvendita & " AND anno=" & annovendita
            Dim comando2 As New OleDb.OleDbCommand
            comando2.Connection = connessione
            comando2.CommandText = Me.query
            comando2.Transaction = transazione
            comando2.ExecuteNonQuery()
            comando2.Dispose()
            comando2 = Nothing

            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

            eseguito = True

        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            If connessione IsNot Nothing Then
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
            End If
            eseguito = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Elimina record")
        End Try

        Return eseguito
    End Function

    ''' <summary>
    ''' Returns the rows for a reference, each enriched with its movement, registry details and
    ''' container codes. The result is Nothing, not an empty list, both when no row matches and on
    ''' error, so callers must test for Nothing.
    ''' </summary>
    Public Function elenco_record(ByVal stringaop As String) As List(Of tabella_movimenti_magazzino)
        Dim obj As List(Of tabella_movimenti_magazzino) = Nothing
        Dim connessione As OleDb.OleDbConnection = Nothing
        Dim comando As OleDb.OleDbCommand = Nothing
        Dim tabella As OleDb.OleDbDataReader = Nothing
        Dim giacenza As Double
        Dim riferimento_recipiente As String = ""
        Try
            Me.query = "SELECT magazzino.idop_causale AS idopcaus,magazzino.data_operazione AS dtop,magazzino.datamol AS dtmol"

            Me.query += ",anagrafica.denominazione AS dnanag,anagrafica.indirizzo AS ind,anagrafica.cap AS cp,anagrafica.citta AS ct,anagrafica.prov AS prv,anagrafica.partita_iva AS piva"
            Me.query += ",anagrafica.codice_fiscale AS cf,carico,qtaolio,ndoc,data,fkidmag,annomag"
            Me.query += ",r1.codice AS rc1,r2.codice AS rc2"

            ' All joins are INNER, so a row whose movement, registry entry or either container is
            ' missing is left out of the result.
            Me.query += " FROM (((tracciabilita_frantoio INNER JOIN magazzino ON magazzino.id_magazzino=tracciabilita_frantoio.fkidmag AND magazzino.anno=tracciabilita_frantoio.annomag)"
            Me.query += " INNER JOIN anagrafica ON anagrafica.id_anagrafica=magazzino.fk_anagrafica)"
            Me.query += " INNER JOIN recipienti AS r1 ON r1.idrecipiente=tracciabilita_frantoio.fkrecmag)"
            Me.query += " INNER JOIN recipienti AS r2 ON r2.idrecipiente=tracciabilita_frantoio.fkrecmagdest"
            Me.query += " WHERE stringarif=@stringarif"


            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = Me.stringa_di_connesione
            connessione.Open()

            comando = New OleDb.OleDbCommand
            comando.Connection = connessione
            aggiungi_parametro(comando, "@stringarif", OleDb.OleDbType.VarChar, stringaop & "")
            comando.CommandText = Me.query

            tabella = comando.ExecuteReader
            riferimento_recipiente = ""
            giacenza = 0
            ' With no rows, obj stays Nothing and the function skips straight to cleanup.
            If tabella.HasRows = True Then
                obj = New List(Of tabella_movimenti_magazzino)
                Do While tabella.Read = True
                    Dim temp_obj As New tabella_movimenti_magazzino
                    ' The running quantity restarts whenever the source container code differs
                    ' from the previous row's. For example, rows A 10, A 5, B 3 give 10, 15, 3,
                    ' while A, B, A would restart on the third row.
                    If riferimento_recipiente <> tabella("rc1").ToString Then
                        giacenza = 0
                    End If

                    With temp_obj
                        .cod_operazione_causale = CInt(tabella("idopcaus"))
                        .data_operazione = CDate(tabella("dtop"))
                        ' IsDate is False for a null date column, which leaves the property as
                        ' Nothing instead of failing in a conversion.
                        If IsDate(tabella("dtmol")) Then
                            .data_molitura = tabella("dtmol")
                        Else
                            .data_molitura = Nothing
                        End If
                        .denominazione_anagrafica = tabella("dnanag").ToString
                        ' Builds one display string, "name - address postcode city - P.Iva:
                        ' number"; the C.Fisc. part is added only when that column is not empty.
                        .denominazione_anagrafica &= " - " & tabella("ind").ToString & " " & tabella("cp").ToString & " " & tabella("ct").ToString
                        .denominazione_anagrafica &= " - P.Iva: " & tabella("piva").ToString
                        If tabella("cf").ToString <> "" Then
                            .denominazione_anagrafica &= " C.Fisc.: " & tabella("cf").ToString
                        End If

                        ' Null or non-numeric values count as 0, so the running total below keeps
                        ' adding.
                        If IsNumeric(tabella("carico")) Then
                            .carico = CDbl(tabella("carico"))
                        Else
                            .carico = 0
                        End If

                        If IsNumeric(tabella("qtaolio")) Then
                            .qta_olio = CDbl(tabella("qtaolio"))
                        Else
                            .qta_olio = 0
                        End If
                        giacenza += .qta_olio
                        .giacenza = giacenza

                        If IsDate(tabella("data")) Then
                            .data_documento = tabella("data")
                        Else
                            .data_documento = Nothing
                        End If

                        .numero_documento = tabella("ndoc").ToString

                        .descrizione_recipiente = tabella("rc1").ToString

                        ' A destination is shown only when it exists and differs from the source
                        ' container; otherwise the property is an empty string.
                        If tabella("rc2").ToString <> "" Then
                            If tabella("rc2").ToString <> tabella("rc1").ToString Then
                                .descrizione_recipiente_destinazione = tabella("rc2").ToString
                            Else
                                .descrizione_recipiente_destinazione = ""
                            End If
                        Else
                            .descrizione_recipiente_destinazione = ""
                        End If

                        .id_magazzino = CInt(tabella("fkidmag"))
                        .anno = CInt(tabella("annomag"))
                    End With

                    riferimento_recipiente = tabella("rc1").ToString

                    obj.Add(temp_obj)

                    temp_obj = Nothing
                Loop
            End If

            tabella.Close()
            tabella = Nothing

            comando.Dispose()
            comando = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

        Catch ex As Exception
            If tabella IsNot Nothing Then
                tabella.Close()
                tabella = Nothing
            End If
            If comando IsNot Nothing Then
                comando.Dispose()
                comando = Nothing
            End If
            If connessione IsNot Nothing Then
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
            ' Whatever was read before the error is discarded, and the caller gets Nothing.
            obj = Nothing
        End Try

        Return obj
    End Function


End Class
