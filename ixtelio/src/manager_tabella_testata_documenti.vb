' Reads and updates document headers (testata_documenti) in an OLE DB database, working with their
' rows, VAT rates, document types, delivery-note links and an opportunities list. Each public
' method opens its own connection from the string given to the constructor, runs one or a few
' statements, then closes the connection. An error raised inside a Try block becomes a message box
' and/or a neutral return value such as 0, False, Nothing or an empty object. Except in
' crea_tabella, the connection is opened before the Try, so a failure to open reaches the caller.
' Writes run inside a transaction, and the year purge groups four deletes into one transaction.
Imports System.Data.OleDb

Partial Public Class manager_tabella_testata_documenti
    ''' <summary>
    ''' Holds the SQL text being built. Every method overwrites it before creating its command, so
    ''' after a call it holds the last statement run and carries nothing from one call to the next.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Connection string set by the constructor. Every method uses it to build a new
    ''' OleDbConnection, so no connection stays open between calls.
    ''' </summary>
    Dim stringa_di_connesione As String
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Returns the net amount of one header's rows for a year, counting only rows whose VAT rate
    ''' has dit set, and only when the header has usadi set. A missing header, no qualifying rows, a
    ''' zero or negative sum, or any error all yield 0.
    ''' </summary>
    Public Function totale_fattura_dichintendo(ByVal anno As Integer, ByVal idtestata As Integer) As Double
        Dim totale As Double = 0.0
        Dim connection1 As OleDbConnection
        connection1 = New OleDbConnection
        connection1.ConnectionString = stringa_di_connesione
        connection1.Open()
        Try
            ' The WHERE clause fixes a single fk_testata, so GROUP BY yields at most one group.
            ' With no qualifying rows there is no group at all, and the scalar comes back empty
            ' instead of a zero sum.
            query = "SELECT SUM(importo_netto) AS totdc FROM (righe_documenti  INNER JOIN aliquote_iva ON aliquote_iva.id_iva=righe_documenti.fk_iva) INNER JOIN testata_documenti ON testata_documenti.id_testata=righe_documenti.fk_testata  WHERE righe_documenti.fk_testata=" & idtestata & " AND righe_documenti.anno=" & anno & " AND testata_documenti.usadi=true AND aliquote_iva.dit=true GROUP BY righe_documenti.fk_testata"
            Dim command As New OleDbCommand
            command.Connection = connection1
            command.CommandText = query
            'aspetto che legga un record
            Dim test As Double = command.ExecuteScalar
            ' Only a positive sum is kept. Assigning Nothing to a Double stores 0.0, so a sum of
            ' -50 returns 0, and so does a sum of 0.
            If test > 0 Then
                totale = test
            Else
                totale = Nothing
            End If
            command.Dispose()
            command = Nothing
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            totale = Nothing
        End Try
        Return totale
    End Function
    ''' <summary>
    ''' Finds the opportunity whose dal..al period contains the given date, using the full list from
    ''' the opportunity manager. It never returns Nothing: it returns either a copy of a match or a
    ''' new object with default fields.
    ''' </summary>
    Public Function carica_opportunita(ByVal dataop As Date) As tabella_testata_opportunita
        Dim obj As tabella_testata_opportunita = Nothing
        Try
            Dim data_operazione As Date = dataop
            Dim manager1 As New manager_tabella_testata_opprtunita(stringa_di_connesione)
            Dim lista_opportunita As New List(Of tabella_testata_opportunita)
            ' Loads every opportunity record, then discards the manager. The IsNothing check below
            ' covers the case where no list comes back.
            lista_opportunita = manager1.elenco_record()
            manager1 = Nothing
            'scorro tutte le opportunità e verifico se la data èinclusa
            Dim obj1 As New tabella_testata_opportunita
            If IsNothing(lista_opportunita) = False Then
                For c As Integer = 0 To lista_opportunita.Count - 1
                    ' The bounds are inclusive: a date is skipped only when it falls after al or
                    ' before dal. With dal 1 March and al 31 March, 31 March is included and 1
                    ' April is not. Each match overwrites obj1, so when periods overlap, the last
                    ' matching entry in list order is returned.
                    If data_operazione > lista_opportunita(c).al Or data_operazione < lista_opportunita(c).dal Then
                        'la data non è inclusa
                    Else
                        'la data è inclusa
                        obj1.id = lista_opportunita(c).id
                        obj1.denominazione = lista_opportunita(c).denominazione
                        obj1.dal = lista_opportunita(c).dal
                        obj1.al = lista_opportunita(c).al
                        obj1.anno = lista_opportunita(c).anno
                    End If
                Next
                lista_opportunita = Nothing
            End If
            ' When nothing matched, obj1 is still the freshly created object, so callers get
            ' default fields and must check them to detect no match.
            obj = obj1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' After an error, a new empty object is returned instead of Nothing, which gives
            ' callers the same result shape as a no-match.
            Dim obj1 As New tabella_testata_opportunita
            obj = obj1
        End Try
        Return obj
    End Function
    ''' <summary>
    ''' Counts the headers still waiting to be sent to SDI, restricted to document types flagged
    ''' attv.
    ''' </summary>
    Public Function conta_documenti_da_inviare_sdi() As Integer
        Dim totale As Integer = Nothing
        Dim connection1 As OleDbConnection
        connection1 = New OleDbConnection
        connection1.ConnectionString = stringa_di_connesione
        connection1.Open()
        Try
            ' Although the join is LEFT, the condition on tipi_documenti.attv drops any header
            ' with no matching type, because attv is null for such headers. The query therefore
            ' behaves like an inner join on active types.
            query = "SELECT COUNT(id_testata) FROM testata_documenti  LEFT JOIN tipi_documenti ON testata_documenti.fk_tipodocumento=tipi_documenti.id_tipodoc WHERE tipi_documenti.attv=true AND inviatasdi=false"
            Dim command As New OleDbCommand
            command.Connection = connection1
            command.CommandText = query
            'aspetto che legga un record
            Dim totdocu As Integer = command.ExecuteScalar

            command.Dispose()
            command = Nothing
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            totale = totdocu
        Catch ex As Exception
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            ' On failure this returns 0 without showing any message, so callers cannot tell an
            ' error from having nothing to send.
            totale = Nothing
        End Try
        Return totale
    End Function
    ''' <summary>
    ''' Counts the headers of type 12 that are not yet marked inviatasdi, with no year filter.
    ''' </summary>
    Public Function conta_documenti_autofattura_da_inviare_sdi() As Integer
        Dim totale As Integer = Nothing
        Dim connection1 As OleDbConnection
        connection1 = New OleDbConnection
        connection1.ConnectionString = stringa_di_connesione
        connection1.Open()
        Try
            query = "SELECT COUNT(id_testata) FROM testata_documenti  WHERE fk_tipodocumento=12 AND inviatasdi=false"
            Dim command As New OleDbCommand
            command.Connection = connection1
            command.CommandText = query
            'aspetto che legga un record
            Dim totdocu As Integer = command.ExecuteScalar

            command.Dispose()
            command = Nothing
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            totale = totdocu
        Catch ex As Exception
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            ' Errors are swallowed here too, with no message, and yield 0, the same value as
            ' having no pending headers.
            totale = Nothing
        End Try
        Return totale
    End Function
    ''' <summary>
    ''' Sets the blocca flag on the header identified by id_testata and anno, inside a transaction,
    ''' and returns True once the commit succeeds.
    ''' </summary>
    Public Function blocca_documento_da_utente(ByVal obj As tabella_testata_documenti) As Boolean
        Dim esito As Boolean = False
        Dim connection1 As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        connection1 = New OleDbConnection
        connection1.ConnectionString = stringa_di_connesione
        connection1.Open()
        Try
            transazione = connection1.BeginTransaction
            Dim command As New OleDbCommand
            command.Connection = connection1
            query = "UPDATE testata_documenti SET blocca=true WHERE id_testata=@id_testata AND anno=@anno"
            ' OleDb matches parameters by position, not by name. The calls to aggiungi_parametro
            ' must therefore follow the order of the placeholders in the SQL: id_testata first,
            ' then anno.
            aggiungi_parametro(command, "@id_testata", OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(command, "@anno", OleDbType.Integer, obj.anno)
            command.CommandText = query
            command.Transaction = transazione
            ' The count of affected rows is ignored, so a key matching no header still commits and
            ' returns True.
            command.ExecuteNonQuery()
            command = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            esito = True
        Catch ex As Exception
            transazione.Rollback()
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            esito = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return esito
    End Function
    ''' <summary>
    ''' Mirror of blocca_documento_da_utente: it clears blocca for the same key, with the same
    ''' parameter order and the same return rules.
    ''' </summary>
    Public Function sblocca_documento_da_utente(ByVal obj As tabella_testata_documenti) As Boolean
        Dim esito As Boolean = False
        Dim connection1 As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        connection1 = New OleDbConnection
        connection1.ConnectionString = stringa_di_connesione
        connection1.Open()
        Try
            transazione = connection1.BeginTransaction
            Dim command As New OleDbCommand
            command.Connection = connection1
            query = "UPDATE testata_documenti SET blocca=false WHERE id_testata=@id_testata AND anno=@anno"
            aggiungi_parametro(command, "@id_testata", OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(command, "@anno", OleDbType.Integer, obj.anno)
            command.CommandText = query
            command.Transaction = transazione
            command.ExecuteNonQuery()
            command = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            esito = True
        Catch ex As Exception
            transazione.Rollback()
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            esito = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return esito
    End Function
    ''' <summary>
    ''' Reports whether the header identified by id_testata and anno has blocca set. It returns
    ''' False when the header does not exist or when the read fails.
    ''' </summary>
    Public Function stato_documento_utente(ByVal obj As tabella_testata_documenti) As Boolean
        Dim stato As Boolean = False
        Dim connection1 As OleDbConnection
        connection1 = New OleDbConnection
        connection1.ConnectionString = stringa_di_connesione
        connection1.Open()
        Try
            query = "SELECT blocca FROM testata_documenti WHERE id_testata=@id_testata AND anno=@anno"
            Dim command As New OleDbCommand
            ' Adding the parameters before the connection is set makes no difference. Their order
            ' still has to match the two placeholders.
            aggiungi_parametro(command, "@id_testata", OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(command, "@anno", OleDbType.Integer, obj.anno)
            command.Connection = connection1
            command.CommandText = query
            Dim reader As OleDbDataReader = command.ExecuteReader
            ' Only the first row is read. If no header matches the key, the result is False, the
            ' same as for an unlocked header.
            If reader.HasRows Then
                reader.Read()
                ' The field value is converted implicitly to Boolean. A DBNull blocca cannot
                ' convert, so it goes to the Catch, which shows the message and returns False.
                stato = reader.Item("blocca")
            Else
                stato = False
            End If
            reader.Close()
            reader = Nothing
            command.Dispose()
            command = Nothing
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            stato = False
        End Try
        Return stato
    End Function
    ''' <summary>
    ''' Returns the total number of headers, across all years and types.
    ''' </summary>
    Public Function conta_documenti() As Integer
        Dim totale As Integer = 0
        Dim connection1 As OleDbConnection
        connection1 = New OleDbConnection
        connection1.ConnectionString = stringa_di_connesione
        connection1.Open()
        Try
            query = "SELECT COUNT(id_testata) FROM testata_documenti"
            Dim command As New OleDbCommand
            command.Connection = connection1
            command.CommandText = query
            totale = command.ExecuteScalar
            command.Dispose()
            command = Nothing
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
        Catch ex As Exception
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' After an error, the value returned is 10 rather than 0, and the message box is shown
            ' first.
            totale = 10
        End Try
        Return totale
    End Function
    ''' <summary>
    ''' Deletes an entire financial year in one transaction. It removes the delivery-note links on
    ''' either side, then the headers, then the rows. Either all four deletes commit or none do.
    ''' </summary>
    Public Function elimina_anno_esercizio(ByVal anno_esercizio As Integer) As Boolean
        Dim esito As Boolean = False
        Dim connection1 As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        connection1 = New OleDbConnection
        connection1.ConnectionString = stringa_di_connesione
        connection1.Open()
        Try
            transazione = connection1.BeginTransaction
            'eliminare collegamenti documenti
            Dim command0 As New OleDbCommand
            command0.Connection = connection1
            query = "DELETE FROM riferimenti_ddt "
            query += " WHERE annofattura=@annofattura"
            ' Each command gets its own parameter collection, so every delete adds its single
            ' positional parameter again, even though the value is the same.
            aggiungi_parametro(command0, "@annofattura", OleDbType.Integer, anno_esercizio)
            command0.CommandText = query
            command0.Transaction = transazione
            command0.ExecuteNonQuery()
            'eliminare collegamenti documenti
            Dim command00 As New OleDbCommand
            command00.Connection = connection1
            ' This second pass removes links whose delivery note belongs to the year. Together
            ' with the previous delete, it clears any link that touches the year from either side.
            query = "DELETE FROM riferimenti_ddt "
            query += " WHERE annoddt=@annoddt"
            aggiungi_parametro(command00, "@annoddt", OleDbType.Integer, anno_esercizio)
            command00.CommandText = query
            command00.Transaction = transazione
            command00.ExecuteNonQuery()
            'eliminare testata documenti
            Dim command1 As New OleDbCommand
            command1.Connection = connection1
            ' The links are removed before the headers and rows they refer to. Headers and rows
            ' are then deleted by their own anno column, not through the links.
            query = "DELETE FROM testata_documenti "
            query += " WHERE anno=@anno"
            aggiungi_parametro(command1, "@anno", OleDbType.Integer, anno_esercizio)
            command1.CommandText = query
            command1.Transaction = transazione
            command1.ExecuteNonQuery()
            'eliminare righe  documenti
            Dim command2 As New OleDbCommand
            command2.Connection = connection1
            query = "DELETE FROM righe_documenti "
            query += " WHERE anno=@anno"
            aggiungi_parametro(command2, "@anno", OleDbType.Integer, anno_esercizio)
            command2.CommandText = query
            command2.Transaction = transazione
            command2.ExecuteNonQuery()
            ' The single commit comes after all four deletes. Up to this point, every delete is
            ' visible only inside this transaction.
            transazione.Commit()
            command1.Dispose()
            command1 = Nothing
            command2.Dispose()
            command2 = Nothing
            transazione.Dispose()
            transazione = Nothing
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            esito = True
        Catch ex As Exception
            ' Rolling back undoes whichever deletes had already run, so a failure part-way through
            ' leaves the year intact.
            transazione.Rollback()
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            esito = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return esito
    End Function
    ''' <summary>
    ''' Returns True when a required field is missing: the result means "empty", not "valid". Only
    ''' id_testata is checked, by comparing it with Nothing, the default of its type. On a missing
    ''' field, a warning is shown first, with titolo_libreria as the caption.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_testata_documenti) As Boolean
        Dim e_vuoto As Boolean = False
        ''controlli di integrita
        If obj.id_testata = Nothing Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            e_vuoto = True
        End If
        Return e_vuoto
    End Function
    ''' <summary>
    ''' Creates the testata_documenti table and returns True on success. Any error, such as the
    ''' table already existing, returns False with no message.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim esito As Boolean = False
        Dim connection1 As OleDbConnection = Nothing
        Try
            ' The DDL uses Access SQL types such as YESNO, MEMO and DOUBLE, so it requires a
            ' provider that accepts that dialect.
            query = "CREATE TABLE testata_documenti " &
                     "(id_testata INTEGER," &
                     "fk_tipodocumento INTEGER," &
                     "fk_anagrafica INTEGER," &
                     "denominazione VARCHAR(250)," &
                     "codice VARCHAR(50)," &
                     "indirizzo VARCHAR(250)," &
                     "cap VARCHAR(50)," &
                     "citta VARCHAR(250)," &
                     "prov VARCHAR(50)," &
                     "partita_iva VARCHAR(50)," &
                     "codice_fiscale VARCHAR(50)," &
                     "dest_denominazione VARCHAR(250)," &
                     "dest_indirizzo VARCHAR(250)," &
                     "dest_cap VARCHAR(50)," &
                     "dest_citta VARCHAR(250)," &
                     "dest_prov VARCHAR(50)," &
                     "fk_listino INTEGER," &
                     "fk_agente INTEGER," &
                     "data_documento DATETIME," &
                     "numero_documento INTEGER," &
                     "lettera VARCHAR(5)," &
                     "totale_imponibile DOUBLE," &
                     "totale_iva DOUBLE," &
                     "spese_incasso DOUBLE," &
                     "spese_trasporto DOUBLE," &
                     "bolli DOUBLE," &
                     "totale_documento DOUBLE," &
                     "importo_pagato DOUBLE," &
                     "abbuono VARCHAR(50)," &
                     "residuo_dapagare DOUBLE," &
                     "fk_banca INTEGER," &
                     "fk_pagamento INTEGER," &
                     "fk_causale INTEGER," &
                     "fk_trasporto INTEGER," &
                     "fk_porto INTEGER," &
                     "fk_aspetto INTEGER," &
                     "annotazioni1 VARCHAR(250)," &
                     "anno INTEGER," &
                     "sconto_fattura VARCHAR(50)," &
                     "totale DOUBLE," &
                     "dataora VARCHAR(50)," &
                     "tot_colli DOUBLE," &
                     "tot_peso DOUBLE," &
                     "annotazione_doc VARCHAR(250)," &
                     "annotazione_anag VARCHAR(250)," &
                     "dati_trasportatore VARCHAR(250)," &
                     "rimorchio VARCHAR(50)," &
                     "motrice VARCHAR(50)," &
                     "allega YESNO," &
                     "fk_registro INTEGER," &
                     "fk_magazzino INTEGER," &
                     "data_operazione DATETIME," &
                     "pagato YESNO," &
                     "pspedana DOUBLE," &
                     "posizione VARCHAR(50)," &
                     "trasbordo VARCHAR(50)," &
                     "usadi YESNO," &
                     "nzdst VARCHAR(50)," &
                     "scimp YESNO," &
                     "ritena DOUBLE," &
                     "ritacc DOUBLE," &
                     "ritpag YESNO," &
                     "utile DOUBLE," &
                     "noteddt MEMO," &
                     "riford VARCHAR(250)," &
                     "totsc_1 DOUBLE," &
                     "totra_1 DOUBLE," &
                     "utileperc DOUBLE," &
                     "totaqc_1 DOUBLE," &
                     "tipofatt VARCHAR(50)," &
                     "nomefe VARCHAR(250)," &
                     "statofe MEMO," &
                     "utilelist DOUBLE," &
                     "utileperclist DOUBLE," &
                     "totacqlist DOUBLE," &
                     "utile_cedi DOUBLE," &
                     "inviatasdi YESNO," &
                     "attive YESNO," &
                     "passive YESNO," &
                     "annotazionicontratto VARCHAR(250)," &
                     "stampaddt YESNO," &
                     "ntcmr VARCHAR(250)," &
                     "tiporitenuta VARCHAR(50)," &
                     "percsuimp DOUBLE," &
                     "percaliqtrit DOUBLE," &
                     "codcauspag MEMO," &
                     "tipocassa VARCHAR(250)," &
                     "fkivacassa INTEGER," &
                     "rifammcassa VARCHAR(250)," &
                     "perciva_1 DOUBLE," &
                     "codiva_1 VARCHAR(50)," &
                     "perccassa DOUBLE," &
                     "percenasarco DOUBLE," &
                     "totaleenasarco DOUBLE," &
                     "fktestatafd INTEGER," &
                     "annofd INTEGER," &
                     "contattitel VARCHAR(250)," &
                     "fktrasp INTEGER," &
                     "dstrasp VARCHAR(250)," &
                     "totalepedane DOUBLE," &
                     "pedanedate1 DOUBLE," &
                     "pedanerese1 DOUBLE)"
            ' Here the connection is created and opened inside the Try, so a failure to open also
            ' ends in False instead of reaching the caller.
            connection1 = New OleDbConnection()
            connection1.ConnectionString = stringa_di_connesione
            connection1.Open()
            Dim command As New OleDbCommand(query, connection1)
            command.ExecuteNonQuery()
            command = Nothing
            connection1.Close()
            connection1 = Nothing
            esito = True
        Catch ex As Exception
            ' This check covers an exception raised before the connection object was assigned.
            If connection1 IsNot Nothing Then
                connection1.Close()
                connection1.Dispose()
                connection1 = Nothing
            End If
            esito = False
        End Try
        Return esito
    End Function
    ''' <summary>
    ''' Totals headers by month of data_documento for one year, for document types flagged attv. The
    ''' totale argument names the column or expression placed inside SUM(), so the caller chooses
    ''' what is summed, for example a total column of testata_documenti.
    ''' </summary>
    Public Function fatturato_per_mese_vendite(ByVal anno As Integer, ByVal totale As String) As List(Of tabella_testata_documenti)
        Dim lista As List(Of tabella_testata_documenti) = Nothing
        Dim connection1 As OleDbConnection
        connection1 = New OleDbConnection()
        connection1.ConnectionString = stringa_di_connesione
        connection1.Open()
        Try
            ' The totale text and the year are concatenated directly into the statement. Any
            ' column name passed in must exist in the joined tables, or the query fails and the
            ' method returns Nothing.
            query = "SELECT MONTH(data_documento) AS mese,SUM(" & totale & ") AS tot FROM testata_documenti " &
                    " LEFT JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento" &
                    " WHERE anno=" & anno &
                    " AND  tipi_documenti.attv=true"
            query += " GROUP BY MONTH(data_documento)"
            Dim command As New OleDbCommand()
            command.Connection = connection1
            command.CommandText = query
            Dim reader As OleDbDataReader = command.ExecuteReader()
            ' With no matching documents, the list is never created and the method returns
            ' Nothing, not an empty list. Callers must check for Nothing.
            If reader.HasRows Then
                lista = New List(Of tabella_testata_documenti)
                Do While reader.Read
                    Dim obj As New tabella_testata_documenti
                    With obj
                        .mese = reader.Item("mese")
                        ' The numeric month is first stored in mese and then replaced by its
                        ' Italian name. A row with month 3 and a sum of 1250.5 becomes mese
                        ' "Marzo", fatturato 1250.5. Months without documents produce no entry,
                        ' and with no ORDER BY the list order is whatever the provider returns.
                        Select Case .mese
                            Case "1"
                                .mese = "Gennaio"
                            Case "2"
                                .mese = "Febbraio"
                            Case "3"
                                .mese = "Marzo"
                            Case "4"
                                .mese = "Aprile"
                            Case "5"
                                .mese = "Maggio"
                            Case "6"
                                .mese = "Giugno"
                            Case "7"
                                .mese = "Luglio"
                            Case "8"
                                .mese = "Agosto"
                            Case "9"
                                .mese = "Settembre"
                            Case "10"
                                .mese = "Ottobre"
                            Case "11"
                                .mese = "Novembre"
                            Case "12"
                                .mese = "Dicembre"
                        End Select
                        .fatturato = reader.Item("tot")

                    End With
                    lista.Add(obj)
                    obj = Nothing
                Loop
            End If
            reader.Close()
            reader = Nothing
            command.Dispose()
            command = Nothing
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            ' The list is returned from inside the Try, after the reader, the command and the
            ' connection have been released.
            Return lista

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            lista = Nothing
            Return lista
        End Try
    End Function
    ''' <summary>
    ''' Same monthly aggregation as fatturato_per_mese_vendite, but for document types flagged
    ''' passv. It follows the same rules: Nothing when empty, and one entry per month that has
    ''' documents.
    ''' </summary>
    Public Function fatturato_per_mese_acqusito(ByVal anno As Integer, totale As String) As List(Of tabella_testata_documenti)
        Dim lista As List(Of tabella_testata_documenti) = Nothing
        Dim connection1 As OleDbConnection
        connection1 = New OleDbConnection()
        connection1.ConnectionString = stringa_di_connesione
        connection1.Open()
        Try
            ' The only change from the sales query is the type filter: passv instead of attv.
            ' Totale is spliced into SUM() in the same way.
            query = "SELECT MONTH(data_documento) AS mese,SUM(" & totale & ") AS tot FROM testata_documenti " &
                    " LEFT JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento" &
                    " WHERE anno=" & anno &
                    " AND  tipi_documenti.passv=true"
            query += " GROUP BY MONTH(data_documento)"
            Dim command As New OleDbCommand()
            command.Connection = connection1
            command.CommandText = query
            Dim reader As OleDbDataReader = command.ExecuteReader()
            If reader.HasRows Then
                lista = New List(Of tabella_testata_documenti)
                Do While reader.Read
                    Dim obj As New tabella_testata_documenti
                    With obj
                        .mese = reader.Item("mese")
                        Select Case .mese
                            Case "1"
                                .mese = "Gennaio"
                            Case "2"
                                .mese = "Febbraio"
                            Case "3"
                                .mese = "Marzo"
                            Case "4"
                                .mese = "Aprile"
                            Case "5"
                                .mese = "Maggio"
                            Case "6"
                                .mese = "Giugno"
                            Case "7"
                                .mese = "Luglio"
                            Case "8"
                                .mese = "Agosto"
                            Case "9"
                                .mese = "Settembre"
                            Case "10"
                                .mese = "Ottobre"
                            Case "11"
                                .mese = "Novembre"
                            Case "12"
                                .mese = "Dicembre"
                        End Select
                        .fatturato = reader.Item("tot")

                    End With
                    lista.Add(obj)
                    obj = Nothing
                Loop
            End If
            reader.Close()
            reader = Nothing
            command.Dispose()
            command = Nothing
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            Return lista

        Catch ex As Exception
            ' Here the connection is released before the message is shown. The return value is
            ' Nothing, as in the sales version.
            connection1.Close()
            connection1.Dispose()
            connection1 = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            lista = Nothing
            Return lista
        End Try
    End Function
End Class
