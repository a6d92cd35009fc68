' Runs aggregate queries and one batch update against testata_documenti through OleDb. Each method
' opens its own connection from stringa_di_connesione and writes its SQL into the shared query
' field before running it. The two per-party methods differ only in which tipi_documenti flag they
' filter on, attv or passv. The monthly method converts month numbers into Italian month names.
' Failures are shown in a message box, and the method then returns Nothing or False, so callers
' see no exception except when the connection cannot be opened.
Imports System.Data.OleDb
Partial Public Class manager_tabella_testata_documenti
    ''' <summary>
    ''' Sums the caller-chosen column or expression totale for each anagrafica.denominazione over
    ''' one year. Only documents whose type has attv set are included. Each result row becomes one
    ''' tabella_testata_documenti holding only denominazione and fatturato.
    ''' </summary>
    Public Function fatturato_per_soggetto_vendite(ByVal anno As Integer, ByVal totale As String) As List(Of tabella_testata_documenti)
        ' The list is created only when the reader has rows, so an empty result and a caught error
        ' both return Nothing, and callers must handle that before iterating.
        Dim lista As List(Of tabella_testata_documenti) = Nothing
        Dim connessione As OleDbConnection = New OleDbConnection()
        connessione.ConnectionString = Me.stringa_di_connesione
        ' Open is called before the Try, so a connection failure propagates to the caller instead
        ' of reaching the message box.
        connessione.Open()
        Try
            ' totale is pasted inside SUM(...) and anno as a bare number; for example, anno = 7
            ' yields WHERE anno=7 AND tipi_documenti.attv=true. Because the WHERE tests a
            ' tipi_documenti column, headers whose fk_tipodocumento has no match in the LEFT JOIN
            ' are dropped as if the join were inner.
            Me.query = "SELECT anagrafica.denominazione AS dnanag,SUM(" & totale & ") AS tot FROM (testata_documenti  LEFT JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento) " & _
                       "INNER JOIN anagrafica ON anagrafica.id_anagrafica=testata_documenti.fk_anagrafica " & _
                       "WHERE anno=" & anno & " AND  tipi_documenti.attv=true"
            ' Grouping is by name only, so two anagrafica records sharing a denominazione are
            ' merged into one total. With no ORDER BY, the list order is whatever the database
            ' returns.
            query = query & " GROUP BY anagrafica.denominazione"
            Dim comando As OleDbCommand = New OleDbCommand()
            comando.Connection = connessione
            comando.CommandText = query
            Dim reader As OleDbDataReader = comando.ExecuteReader
            If reader.HasRows Then
                lista = New List(Of tabella_testata_documenti)
                While reader.Read
                    Dim dato As tabella_testata_documenti = New tabella_testata_documenti()
                    With dato
                        .denominazione = reader.Item("dnanag")
                        ' tot is the per-group SUM aliased in the SELECT.
                        .fatturato = reader.Item("tot")
                    End With
                    lista.Add(dato)
                    dato = Nothing
                End While
            End If
            ' Reader and command are released only on this success path; the Catch below closes
            ' just the connection.
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

        Catch ex As Exception
            ' After the message the list is forced to Nothing, even if some rows were already
            ' added before the failure.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            lista = Nothing
        End Try
        Return lista
    End Function
    ''' <summary>
    ''' Same query and mapping as fatturato_per_soggetto_vendite, except the filter is
    ''' tipi_documenti.passv=true; it has the same Nothing-on-empty and Nothing-on-error behaviour.
    ''' </summary>
    Public Function fatturato_per_soggetto_acquisto(ByVal anno As Integer, ByVal totale As String) As List(Of tabella_testata_documenti)
        Dim lista As List(Of tabella_testata_documenti) = Nothing
        Dim connessione As OleDbConnection = New OleDbConnection()
        connessione.ConnectionString = Me.stringa_di_connesione
        connessione.Open()
        Try
            ' For example, anno = 7 with totale naming a column produces SUM(that column) per
            ' denominazione for passv document types in year 7.
            Me.query = "SELECT anagrafica.denominazione AS dnanag,SUM(" & totale & ") AS tot FROM (testata_documenti  LEFT JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento) " & _
                       "INNER JOIN anagrafica ON anagrafica.id_anagrafica=testata_documenti.fk_anagrafica " & _
                       "WHERE anno=" & anno & " AND  tipi_documenti.passv=true"
            query = query & " GROUP BY anagrafica.denominazione"
            Dim comando As OleDbCommand = New OleDbCommand()
            comando.Connection = connessione
            comando.CommandText = query
            Dim reader As OleDbDataReader = comando.ExecuteReader
            If reader.HasRows Then
                lista = New List(Of tabella_testata_documenti)
                While reader.Read
                    Dim dato As tabella_testata_documenti = New tabella_testata_documenti()
                    With dato
                        .denominazione = reader.Item("dnanag")
                        .fatturato = reader.Item("tot")
                    End With
                    lista.Add(dato)
                    dato = Nothing
                End While
            End If
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

        Catch ex As Exception
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            lista = Nothing
        End Try
        Return lista
    End Function
    ''' <summary>
    ''' Sets the attive or passive flag on testata_documenti rows according to fixed
    ''' fk_tipodocumento ids. All eight UPDATEs run in one transaction, and the method returns True
    ''' only when the commit succeeds.
    ''' </summary>
    Public Function aggiornamento_record_fatture_attive_passive() As Boolean
        Dim risultato As Boolean = False
        Dim connessione As OleDbConnection = New OleDbConnection()
        connessione.ConnectionString = Me.stringa_di_connesione
        connessione.Open()
        Dim transazione As OleDbTransaction = Nothing
        Try
            ' Every command below is bound to this transaction, since OleDb rejects a command on a
            ' connection with a pending transaction unless its Transaction is set.
            transazione = connessione.BeginTransaction()
            Dim comando As OleDbCommand = New OleDbCommand()
            With comando
                .Connection = connessione
                ' The ids 2, 3, 4, 5, 9 and 8 each get attive=true. The flags are only ever set to
                ' true, never cleared, so running this again changes nothing that is already
                ' flagged.
                query = "UPDATE testata_documenti SET attive=true WHERE fk_tipodocumento=2"
                .CommandText = query
                .Transaction = transazione
                .ExecuteNonQuery()
            End With
            comando = Nothing
            Dim comando1 As OleDbCommand = New OleDbCommand()
            With comando1
                .Connection = connessione
                query = "UPDATE testata_documenti SET attive=true WHERE fk_tipodocumento=3"
                .CommandText = query
                .Transaction = transazione
                .ExecuteNonQuery()
            End With
            comando1 = Nothing
            Dim comando2 As OleDbCommand = New OleDbCommand()
            With comando2
                .Connection = connessione
                query = "UPDATE testata_documenti SET attive=true WHERE fk_tipodocumento=4"
                .CommandText = query
                .Transaction = transazione
                .ExecuteNonQuery()
            End With
            comando2 = Nothing
            Dim comando3 As OleDbCommand = New OleDbCommand()
            With comando3
                .Connection = connessione
                query = "UPDATE testata_documenti SET attive=true WHERE fk_tipodocumento=5"
                .CommandText = query
                .Transaction = transazione
                .ExecuteNonQuery()
            End With
            comando3 = Nothing
            Dim comando4 As OleDbCommand = New OleDbCommand()
            With comando4
                .Connection = connessione
                query = "UPDATE testata_documenti SET attive=true WHERE fk_tipodocumento=9"
                .CommandText = query
                .Transaction = transazione
                .ExecuteNonQuery()
            End With
            comando4 = Nothing
            Dim comando5 As OleDbCommand = New OleDbCommand()
            With comando5
                .Connection = connessione
                query = "UPDATE testata_documenti SET attive=true WHERE fk_tipodocumento=8"
                .CommandText = query
                .Transaction = transazione
                .ExecuteNonQuery()
            End With
            comando5 = Nothing
            Dim comando6 As OleDbCommand = New OleDbCommand()
            With comando6
                .Connection = connessione
                ' The ids 1 and 12 get passive=true, following the same set-only rule as the
                ' attive updates.
                query = "UPDATE testata_documenti SET passive=true WHERE fk_tipodocumento=1"
                .CommandText = query
                .Transaction = transazione
                .ExecuteNonQuery()
            End With
            comando6 = Nothing
            Dim comando7 As OleDbCommand = New OleDbCommand()
            With comando7
                .Connection = connessione
                query = "UPDATE testata_documenti SET passive=true WHERE fk_tipodocumento=12"
                .CommandText = query
                .Transaction = transazione
                .ExecuteNonQuery()
            End With
            comando7 = Nothing
            ' The commit is reached only after all eight statements succeed, so a failure in any
            ' of them leaves none of the updates committed.
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            risultato = True

        Catch ex As Exception
            ' The error path never calls Commit; closing the connection ends the pending
            ' transaction without saving it. The method returns False.
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Sums totacqlist by calendar month of data_documento for one year, over the fixed type ids 1,
    ''' 2, 3, 4, 5 and 12. Ids 8 and 9, which the update above also flags attive, are not included.
    ''' Each month becomes one entry with mese set to an Italian month name.
    ''' </summary>
    Public Function fatturato_per_mese_acqusito_cedi(ByVal anno As Integer) As List(Of tabella_testata_documenti)
        Dim lista As List(Of tabella_testata_documenti) = Nothing
        Dim connessione As OleDbConnection = New OleDbConnection()
        connessione.ConnectionString = Me.stringa_di_connesione
        connessione.Open()
        Try
            ' The year filter uses the anno column, not the year of data_documento, so a document
            ' dated in another year but stored with this anno is still counted under its month.
            Me.query = "SELECT MONTH(data_documento) AS mese,SUM(totacqlist) AS tot FROM testata_documenti  " & _
                       "WHERE anno=" & anno & " AND (fk_tipodocumento=1 OR fk_tipodocumento=2 OR fk_tipodocumento=3 OR " & _
                       "fk_tipodocumento=4 OR fk_tipodocumento=5 OR fk_tipodocumento=12)"
            ' Months with no matching documents produce no row, so the list can hold fewer than
            ' twelve entries, in no guaranteed order.
            query = query & " GROUP BY MONTH(data_documento)"
            Dim comando As OleDbCommand = New OleDbCommand()
            comando.Connection = connessione
            comando.CommandText = query
            Dim reader As OleDbDataReader = comando.ExecuteReader
            If reader.HasRows Then
                lista = New List(Of tabella_testata_documenti)
                While reader.Read
                    Dim dato As tabella_testata_documenti = New tabella_testata_documenti()
                    With dato
                        .mese = reader.Item("mese")
                        ' mese is compared as text; a group for MONTH = 3 reads back 3, matches
                        ' "3" and becomes "Marzo". A value with no matching Case keeps what the
                        ' reader returned.
                        Select Case .mese
                            Case Is = "1"
                                .mese = "Gennaio"
                            Case Is = "2"
                                .mese = "Febbraio"
                            Case Is = "3"
                                .mese = "Marzo"
                            Case Is = "4"
                                .mese = "Aprile"
                            Case Is = "5"
                                .mese = "Maggio"
                            Case Is = "6"
                                .mese = "Giugno"
                            Case Is = "7"
                                .mese = "Luglio"
                            Case Is = "8"
                                .mese = "Agosto"
                            Case Is = "9"
                                .mese = "Settembre"
                            Case Is = "10"
                                .mese = "Ottobre"
                            Case Is = "11"
                                .mese = "Novembre"
                            Case Is = "12"
                                .mese = "Dicembre"
                        End Select
                        ' fatturato holds the monthly SUM of totacqlist aliased as tot.
                        .fatturato = reader.Item("tot")
                    End With
                    lista.Add(dato)
                    dato = Nothing
                End While
            End If
            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

        Catch ex As Exception
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            ' On error the list is dropped to Nothing after the message, matching the empty-result
            ' case.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            lista = Nothing
        End Try
        Return lista
    End Function
End Class
