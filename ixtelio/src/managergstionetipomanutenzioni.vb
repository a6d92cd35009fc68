' Writes, reads and deletes rows of the gestionemanutenzioni table over OLE DB and maps them to
' and from tabellagestionemanutenzioni objects. Every method opens its own connection from the
' string given to the constructor, runs its statement and shows any error in a message box instead
' of throwing. A row is identified by the pair idmanu and anno. A caller first gets a new idmanu
' from contatore_record, which advances a counter in the indici table, and then inserts.
' inserimento_record refuses the -1 that the counter returns on failure.
Imports System.Data.OleDb

Public Class managergstionetipomanutenzioni

    ''' <summary>
    ''' Shared by all methods, but each method assigns a fresh statement before running it, so
    ''' nothing carries over between calls.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor; each method opens a new OleDbConnection with it and closes that
    ''' connection before returning on success.
    ''' </summary>
    Private stringa_di_connesione As String

    Public Sub New(connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Inserts obj as a new row and returns True only after the commit and cleanup succeed. On any
    ''' exception it rolls back, shows the error and returns False. obj.idmanu must already hold a
    ''' number from contatore_record, and obj.anno must be set too.
    ''' </summary>
    Public Function inserimento_record(obj As tabellagestionemanutenzioni) As Boolean
        Dim record_inserito As Boolean = False
        ' -1 is what contatore_record returns when it cannot read or advance the counter, so such
        ' an insert is stopped before the database is touched.
        If obj.idmanu = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            Return False
        End If
        Dim transaction As OleDbTransaction = Nothing
        Dim connessione As New OleDbConnection
        Dim comando As New OleDbCommand
        Try

            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            ' The insert runs inside a transaction so that the catch can roll back anything done
            ' before Commit.
            transaction = connessione.BeginTransaction

            comando.Connection = connessione

            query = "INSERT INTO gestionemanutenzioni (idmanu,anno,datamanu,fkclientemanu,fktecnicomanu,fkarticolomanu,fktipomanu,seriale,scadenza,annotazioni) VALUES (@idmanu,@anno,@datamanu,@fkclientemanu,@fktecnicomanu,@fkarticolomanu,@fktipomanu,@seriale,@scadenza,@annotazioni)"
            ' The OLE DB provider binds parameters by position, not by name, so these calls must
            ' follow the column order of the VALUES list.
            function_dll.aggiungi_parametro(comando, "@idmanu", OleDbType.Integer, obj.idmanu)
            function_dll.aggiungi_parametro(comando, "@anno", OleDbType.Integer, obj.anno)
            function_dll.aggiungi_parametro(comando, "@datamanu", OleDbType.Date, obj.datamanu)
            function_dll.aggiungi_parametro(comando, "@fkclientemanu", OleDbType.Integer, obj.fkclientemanu)
            function_dll.aggiungi_parametro(comando, "@fktecnicomanu", OleDbType.Integer, obj.fktecnicomanu)
            function_dll.aggiungi_parametro(comando, "@fkarticolomanu", OleDbType.Integer, obj.fkarticolomanu)
            function_dll.aggiungi_parametro(comando, "@fktipomanu", OleDbType.Integer, obj.fktipomanu)
            ' Concatenating with an empty string turns a Nothing seriale into an empty string, so
            ' this parameter never carries Nothing; the same is done for annotazioni.
            function_dll.aggiungi_parametro(comando, "@seriale", OleDbType.VarChar, obj.seriale & "")
            function_dll.aggiungi_parametro(comando, "@scadenza", OleDbType.Date, obj.scadenza)
            function_dll.aggiungi_parametro(comando, "@annotazioni", OleDbType.VarChar, obj.annotazioni & "")
            comando.CommandText = query
            comando.Transaction = transaction
            comando.ExecuteNonQuery()
            transaction.Commit()
            comando.Dispose()
            comando = Nothing
            transaction.Dispose()
            transaction = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            record_inserito = True
            ' The confirmation is shown only after the commit and the release of the command,
            ' transaction and connection have all succeeded.
            messaggi.conferma_inserimento()
        Catch ex As Exception
            ' The rollback runs only if BeginTransaction was reached. A failure in Open leaves
            ' transaction as Nothing, so the command and connection are just disposed.
            If transaction IsNot Nothing Then transaction.Rollback()
            If comando IsNot Nothing Then comando.Dispose()
            If connessione IsNot Nothing Then connessione.Dispose()
            record_inserito = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return record_inserito
    End Function

    ''' <summary>
    ''' Rewrites every data column of the row that matches obj.idmanu and obj.anno; the two key
    ''' values themselves are never changed. Returns True after the commit, or False after a
    ''' rollback and an error message. The affected-row count is not read, so a key that matches no
    ''' row still returns True.
    ''' </summary>
    Public Function aggiornamento_record(obj As tabellagestionemanutenzioni) As Boolean
        Dim record_aggiornato As Boolean = False
        Dim transaction As OleDbTransaction = Nothing
        Try
            Dim connessione As New OleDbConnection

            connessione.ConnectionString = stringa_di_connesione

            connessione.Open()
            transaction = connessione.BeginTransaction
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            query = "UPDATE gestionemanutenzioni SET datamanu=@datamanu,fkclientemanu=@fkclientemanu,fktecnicomanu=@fktecnicomanu,fkarticolomanu=@fkarticolomanu,fktipomanu=@fktipomanu,seriale=@seriale,scadenza=@scadenza,annotazioni=@annotazioni WHERE idmanu=@idmanu AND anno=@anno"
            function_dll.aggiungi_parametro(comando, "@datamanu", OleDbType.Date, obj.datamanu)
            function_dll.aggiungi_parametro(comando, "@fkclientemanu", OleDbType.Integer, obj.fkclientemanu)
            function_dll.aggiungi_parametro(comando, "@fktecnicomanu", OleDbType.Integer, obj.fktecnicomanu)

            function_dll.aggiungi_parametro(comando, "@fkarticolomanu", OleDbType.Integer, obj.fkarticolomanu)
            function_dll.aggiungi_parametro(comando, "@fktipomanu", OleDbType.Integer, obj.fktipomanu)
            function_dll.aggiungi_parametro(comando, "@seriale", OleDbType.VarChar, obj.seriale & "")
            function_dll.aggiungi_parametro(comando, "@scadenza", OleDbType.Date, obj.scadenza)
            function_dll.aggiungi_parametro(comando, "@annotazioni", OleDbType.VarChar, obj.annotazioni & "")
            ' The key parameters come last because the WHERE placeholders follow the SET list, and
            ' the provider matches parameters by position.
            function_dll.aggiungi_parametro(comando, "@idmanu", OleDbType.Integer, obj.idmanu)
            function_dll.aggiungi_parametro(comando, "@anno", OleDbType.Integer, obj.anno)

            comando.CommandText = query
            comando.Transaction = transaction
            comando.ExecuteNonQuery()
            transaction.Commit()
            comando.Dispose()
            comando = Nothing
            transaction.Dispose()
            transaction = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

            record_aggiornato = True
            messaggi.conferma_aggiornamento()

        Catch ex As Exception
            If transaction IsNot Nothing Then transaction.Rollback()
            record_aggiornato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return record_aggiornato

    End Function

    ''' <summary>
    ''' Asks the user for confirmation, then deletes the row with obj's idmanu and anno inside a
    ''' transaction. Returns False when the user answers No or when the delete fails, and True
    ''' otherwise. True means the statement ran, whether or not a row matched.
    ''' </summary>
    Public Function elimina_record(obj As tabellagestionemanutenzioni) As Boolean
        Dim record_eliminato As Boolean = False
        Dim msg_stato As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, function_dll.titolo_libreria)
        ' Only No stops here; Yes falls through to the delete.
        If msg_stato = MsgBoxResult.No Then
            record_eliminato = False
            Return record_eliminato
        End If

        Dim transaction As OleDbTransaction = Nothing
        Try
            Dim connessione As New OleDbConnection

            connessione.ConnectionString = stringa_di_connesione

            connessione.Open()
            transaction = connessione.BeginTransaction
            Dim comando As New OleDbCommand

            comando.Connection = connessione


            query = "DELETE FROM gestionemanutenzioni  WHERE idmanu=@idmanu and anno=@anno"
            function_dll.aggiungi_parametro(comando, "@idmanu", OleDbType.Integer, obj.idmanu)
            function_dll.aggiungi_parametro(comando, "@anno", OleDbType.Integer, obj.anno)
            comando.CommandText = query
            comando.Transaction = transaction
            comando.ExecuteNonQuery()
            transaction.Commit()
            comando.Dispose()
            comando = Nothing
            transaction.Dispose()
            transaction = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

            record_eliminato = True
        Catch ex As Exception
            If transaction IsNot Nothing Then transaction.Rollback()
            record_eliminato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return record_eliminato
    End Function

    ''' <summary>
    ''' Builds a filtered SELECT over gestionemanutenzioni, joined to anagrafica twice (once for the
    ''' client, once for the technician), to articoli and to tipomanutenzioni, and returns the rows
    ''' as objects. dal and al bound datamanu inclusively. obj supplies the optional filters and the
    ''' attivascadenze switch. Returns Nothing both when no row matches and when an error occurs, so
    ''' callers must check for Nothing rather than for an empty list.
    ''' </summary>
    Public Function elenco_record(dal As Date, al As Date, obj As tabellagestionemanutenzioni) As List(Of tabellagestionemanutenzioni)

        Dim lista_record As List(Of tabellagestionemanutenzioni) = Nothing
        Dim comando As OleDbCommand = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim dati As OleDbDataReader = Nothing
        Try

            Dim flag_where As Boolean = False

            ' In plain mode every matching row is returned with its idmanu and anno keys.
            If obj.attivascadenze = False Then
                query = "SELECT idmanu,anno,datamanu,fkclientemanu,fktecnicomanu,fkarticolomanu,fktipomanu,clienti.denominazione AS dscliente,tecnici.denominazione AS dstecnico,articoli.descrizione AS dsarticolomanu,tipomanutenzioni.dstipomanutenzione AS dstipomanu,tipomanutenzioni.giorniscadenza AS grn,seriale,scadenza AS scd,gestionemanutenzioni.annotazioni AS annt FROM ((( gestionemanutenzioni  LEFT JOIN anagrafica AS clienti ON clienti.id_anagrafica=gestionemanutenzioni.fkclientemanu) LEFT JOIN anagrafica AS tecnici ON tecnici.id_anagrafica=gestionemanutenzioni.fktecnicomanu) LEFT JOIN articoli ON articoli.id_prodotto=gestionemanutenzioni.fkarticolomanu) LEFT JOIN tipomanutenzioni ON tipomanutenzioni.idtipomanutenzione=gestionemanutenzioni.fktipomanu"
            Else
                query = "SELECT fkclientemanu,fktecnicomanu,fkarticolomanu,fktipomanu,clienti.denominazione AS dscliente,tecnici.denominazione AS dstecnico,articoli.descrizione AS dsarticolomanu,tipomanutenzioni.dstipomanutenzione AS dstipomanu,tipomanutenzioni.giorniscadenza AS grn,seriale,MAX(scadenza) AS scd,gestionemanutenzioni.annotazioni AS annt FROM ((( gestionemanutenzioni  LEFT JOIN anagrafica AS clienti ON clienti.id_anagrafica=gestionemanutenzioni.fkclientemanu) LEFT JOIN anagrafica AS tecnici ON tecnici.id_anagrafica=gestionemanutenzioni.fktecnicomanu) LEFT JOIN articoli ON articoli.id_prodotto=gestionemanutenzioni.fkarticolomanu) LEFT JOIN tipomanutenzioni ON tipomanutenzioni.idtipomanutenzione=gestionemanutenzioni.fktipomanu"
                ' In grouped mode idmanu and anno are left out and MAX(datamanu) is read as
                ' ultimadata. This gives one row per combination of the grouped columns, carrying
                ' its most recent date.
                query = "SELECT fkclientemanu,fktecnicomanu,fkarticolomanu,fktipomanu,clienti.denominazione AS dscliente,tecnici.denominazione AS dstecnico,articoli.descrizione AS dsarticolomanu,tipomanutenzioni.dstipomanutenzione AS dstipomanu,tipomanutenzioni.giorniscadenza AS grn,seriale,MAX(datamanu) AS ultimadata,gestionemanutenzioni.annotazioni AS annt FROM ((( gestionemanutenzioni  LEFT JOIN anagrafica AS clienti ON clienti.id_anagrafica=gestionemanutenzioni.fkclientemanu) LEFT JOIN anagrafica AS tecnici ON tecnici.id_anagrafica=gestionemanutenzioni.fktecnicomanu) LEFT JOIN articoli ON articoli.id_prodotto=gestionemanutenzioni.fkarticolomanu) LEFT JOIN tipomanutenzioni ON tipomanutenzioni.idtipomanutenzione=gestionemanutenzioni.fktipomanu"
            End If


            ' Dates are written as #-delimited literals in month/day/year order whatever the
            ' current culture, so the fifth of March becomes #03/05/ followed by the four-digit
            ' year. The quoted slashes stop the culture's own date separator from being used.
            query &= " WHERE datamanu BETWEEN  #" & dal.ToString("MM'/'dd'/'yyyy") & " # AND #" & al.ToString("MM'/'dd'/'yyyy") & "#"

            ' The date clause always opens the WHERE, so flag_where is True from here on and each
            ' filter below is appended with AND.
            flag_where = True
            ' A key of zero or less means no filter on that column; the technician, article and
            ' type filters below follow the same rule.
            If obj.fkclientemanu > 0 Then
                If flag_where Then
                    query &= " AND fkclientemanu=" & obj.fkclientemanu
                Else
                    query &= " WHERE fkclientemanu=" & obj.fkclientemanu
                    flag_where = True
                End If
            End If
            If obj.fktecnicomanu > 0 Then
                If flag_where Then
                    query &= " AND fktecnicomanu=" & obj.fktecnicomanu
                Else
                    query &= " WHERE fktecnicomanu=" & obj.fktecnicomanu
                    flag_where = True
                End If
            End If

            If obj.fkarticolomanu > 0 Then
                If flag_where Then
                    query &= " AND fkarticolomanu=" & obj.fkarticolomanu
                Else
                    query &= " WHERE fkarticolomanu=" & obj.fkarticolomanu
                    flag_where = True
                End If
            End If

            If obj.fktipomanu > 0 Then
                If flag_where Then
                    query &= " AND fktipomanu=" & obj.fktipomanu
                Else
                    query &= " WHERE fktipomanu=" & obj.fktipomanu
                    flag_where = True
                End If
            End If


            ' seriale is the only text filter and is passed as a parameter; an empty string means
            ' no filter on it.
            If obj.seriale <> "" Then

                If flag_where Then
                    query &= " AND seriale=@seriale"
                Else
                    query &= " WHERE seriale=@seriale"
                    flag_where = True
                End If


            End If
            ' The GROUP BY lists every selected column that is not aggregated, as a grouped SELECT
            ' requires. HAVING keeps only types whose giorniscadenza is above zero.
            If obj.attivascadenze Then
                query &= " GROUP BY fkclientemanu,fktecnicomanu,fkarticolomanu,fktipomanu,clienti.denominazione,tecnici.denominazione,articoli.descrizione,tipomanutenzioni.dstipomanutenzione,seriale,gestionemanutenzioni.annotazioni,tipomanutenzioni.giorniscadenza HAVING tipomanutenzioni.giorniscadenza >0"
            End If

            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            'Il comando permette di inviare una query al database
            comando = New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            ' The parameter is added only when the @seriale placeholder was written into the
            ' query, so the number of placeholders and parameters always agree.
            If obj.seriale <> "" Then
                function_dll.aggiungi_parametro(comando, "@seriale", OleDbType.VarChar, obj.seriale)
            End If

            'L'oggetto dati rappresenta tutti i record che mi sono stati sputati fuori
            dati = comando.ExecuteReader()

            ' lista_record is created only when rows exist, which is why an empty result comes
            ' back as Nothing.
            If dati.HasRows Then
                lista_record = New List(Of tabellagestionemanutenzioni)
                Do While dati.Read()


                    Dim record As New tabellagestionemanutenzioni
                    With record
                        ' In grouped mode datamanu takes the latest date of the group. idmanu and
                        ' anno then stay at zero, because the grouped query does not select them.
                        .datamanu = If(obj.attivascadenze, dati("ultimadata"), dati("datamanu"))
                        If obj.attivascadenze = False Then
                            ' The keys are read only in plain mode, the only mode whose query
                            ' selects them.
                            .idmanu = dati("idmanu")
                            .anno = dati("anno")
                        End If

                        ' scadenza is computed here, not read: it is datamanu plus grn days. For
                        ' example, 30 days after the tenth of a 31-day month gives the ninth of
                        ' the next month. When the type join finds no row, grn is DBNull,
                        ' IsNumeric is False and scadenza keeps its default value.
                        If IsNumeric(dati("grn")) Then
                            Dim giorni_da_aggiungere As Integer = dati("grn")
                            .scadenza = DateAdd(DateInterval.Day, giorni_da_aggiungere, .datamanu)

                        End If
                        .fkclientemanu = dati("fkclientemanu")
                        .fktecnicomanu = dati("fktecnicomanu")
                        .fkarticolomanu = dati("fkarticolomanu")
                        .fktipomanu = dati("fktipomanu")

                        ' ToString turns the DBNull that an unmatched LEFT JOIN produces into an
                        ' empty string, so a missing lookup row gives a blank description instead
                        ' of an error.
                        .dscliente = dati("dscliente").ToString
                        .dstecnico = dati("dstecnico").ToString
                        .dsarticolomanu = dati("dsarticolomanu").ToString
                        .dstipomanu = dati("dstipomanu").ToString
                        .seriale = dati("seriale").ToString
                        .annotazioni = dati("annt").ToString
                    End With
                    lista_record.Add(record)
                Loop
            End If
            dati.Close()
            dati = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            ' Cleanup mirrors the normal path, and any partly built list is dropped so that every
            ' error returns Nothing.
            If dati IsNot Nothing Then dati.Close()
            If comando IsNot Nothing Then comando.Dispose()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            lista_record = Nothing
        End Try

        Return lista_record
    End Function


    ''' <summary>
    ''' Loads one row by idmanu and anno with the same joins as the listing, but reads the stored
    ''' scadenza column instead of computing it from the type's days. Returns Nothing when no row
    ''' matches or when an error has been shown.
    ''' </summary>
    Public Function dettagli_record(obj As tabellagestionemanutenzioni) As tabellagestionemanutenzioni
        Dim record As tabellagestionemanutenzioni = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim comando As OleDbCommand = Nothing
        Dim dati As OleDbDataReader = Nothing
        Try
            query = "SELECT idmanu,anno,datamanu,fkclientemanu,fktecnicomanu,fkarticolomanu,fktipomanu,clienti.denominazione AS dscliente,tecnici.denominazione AS dstecnico,articoli.descrizione AS dsarticolomanu,tipomanutenzioni.dstipomanutenzione AS dstipomanu,seriale,scadenza,gestionemanutenzioni.annotazioni AS annt FROM ((( gestionemanutenzioni  LEFT JOIN anagrafica AS clienti ON clienti.id_anagrafica=gestionemanutenzioni.fkclientemanu) LEFT JOIN anagrafica AS tecnici ON tecnici.id_anagrafica=gestionemanutenzioni.fktecnicomanu) LEFT JOIN articoli ON articoli.id_prodotto=gestionemanutenzioni.fkarticolomanu) LEFT JOIN tipomanutenzioni ON tipomanutenzioni.idtipomanutenzione=gestionemanutenzioni.fktipomanu WHERE idmanu=" & obj.idmanu & " AND anno=" & obj.anno

            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            'Il comando permette di inviare una query al database
            comando = New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query

            'L'oggetto dati rappresenta tutti i record che mi sono stati sputati fuori
            dati = comando.ExecuteReader()
            If dati.HasRows Then
                ' Only the first row is read, since the idmanu and anno pair is used as the
                ' identity of a single row.
                dati.Read()
                record = New tabellagestionemanutenzioni
                With record
                    .idmanu = dati("idmanu")
                    .anno = dati("anno")
                    .datamanu = dati("datamanu").ToString
                    .fkclientemanu = dati("fkclientemanu")
                    .fktecnicomanu = dati("fktecnicomanu")
                    .fkarticolomanu = dati("fkarticolomanu")
                    .fktipomanu = dati("fktipomanu")
                    .dscliente = dati("dscliente").ToString
                    .dstecnico = dati("dstecnico").ToString
                    .dsarticolomanu = dati("dsarticolomanu").ToString
                    .dstipomanu = dati("dstipomanu").ToString
                    .seriale = dati("seriale").ToString
                    .annotazioni = dati("annt").ToString
                    .scadenza = dati("scadenza")
                End With
            End If
            dati.Close()
            dati = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If dati IsNot Nothing Then dati.Close()
            If comando IsNot Nothing Then comando.Dispose()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            record = Nothing
        End Try
        Return record
    End Function

    ''' <summary>
    ''' Reserves the next number from the row of indici whose idindice is 63. It reads numeroindice,
    ''' adds one, writes the result back and returns it, all in one transaction so the read and the
    ''' update are committed together. For example, a stored 41 becomes 42 in the table and 42 is
    ''' returned. On any failure the transaction is rolled back and -1 is returned, which
    ''' inserimento_record rejects.
    ''' </summary>
    Public Function contatore_record() As Integer

        Dim indice As Integer = -1
        Dim transaction As OleDbTransaction = Nothing
        Dim connessione As New OleDbConnection
        Dim comando_lettura As New OleDbCommand
        Dim comando_aggiornamento As New OleDbCommand
        Dim dati As OleDbDataReader = Nothing
        Try
            indice = -1
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            transaction = connessione.BeginTransaction()

            query = "SELECT * FROM indici WHERE idindice=63"
            comando_lettura.Connection = connessione
            comando_lettura.CommandText = query
            comando_lettura.Transaction = transaction
            dati = comando_lettura.ExecuteReader()
            indice = 0
            ' If the counter row is missing, reading numeroindice throws and the catch makes the
            ' method return -1.
            dati.Read()
            indice = dati("numeroindice")
            indice += 1
            dati.Close()
            dati = Nothing

            ' Writes back exactly the value that the method will return, so the next call starts
            ' from it.
            query = "UPDATE indici SET numeroindice=" & indice & " WHERE idindice=63"
            comando_aggiornamento.Connection = connessione
            comando_aggiornamento.CommandText = query
            comando_aggiornamento.Transaction = transaction
            comando_aggiornamento.ExecuteNonQuery()
            comando_lettura.Dispose()
            comando_lettura = Nothing
            comando_aggiornamento.Dispose()
            comando_aggiornamento = Nothing

            transaction.Commit()
            transaction.Dispose()
            transaction = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing

        Catch ex As Exception
            ' The rollback undoes the increment, so a failed call leaves the stored counter
            ' unchanged before -1 is returned.
            If dati IsNot Nothing Then dati.Close()
            If transaction IsNot Nothing Then
                transaction.Rollback()
                transaction.Dispose()
            End If
            transaction = Nothing
            If comando_lettura IsNot Nothing Then comando_lettura.Dispose()
            If comando_aggiornamento IsNot Nothing Then comando_aggiornamento.Dispose()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            indice = -1
        End Try
        Return indice
    End Function
End Class
