' Reads and updates rows of the magazzino movements table through OleDb. It counts rows, sums
' stock per fund, subject and container, works out a container's free capacity, and writes export
' flags, numbering, dates, payment flags and position/packages/plate in batches. Each public
' method opens its own connection from the string given to the constructor and closes it before
' returning, while the two container helpers that take a connection run on one the caller keeps
' open. Most methods reset the class-level query field and build their SQL text in it, so it holds
' only the last text built. Movements are matched by id_magazzino together with anno, and several
' updates repeat the same write on the linked row named by id_operazione_precedente; errors inside
' the Try blocks end in a message box and a False or 0 result, while a failing conn.Open sits
' before the Try and reaches the caller as an exception.
Imports System.Data.OleDb

Partial Public Class manager_tabella_movimenti_magazzino
    Private dtgcrc As New DataTable
    ''' <summary>
    ''' Only stores the connection string; no connection is opened here, and each method opens its
    ''' own when called.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Counts every row of magazzino with COUNT(*) on a fresh connection, which is closed on both
    ''' the success and the error path.
    ''' </summary>
    Public Function conta_documenti() As Integer
        query = ""
        Dim conta_doc As Integer = 0
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            query = "SELECT COUNT(*) FROM magazzino"
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            conta_doc = cmd.ExecuteScalar
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' When the query fails, the message is shown and 10 is returned in place of a count,
            ' so the caller receives a number either way.
            conta_doc = 10
        End Try
        Return conta_doc
    End Function
    ''' <summary>
    ''' Counts the movements still waiting for SIAN export; when the query fails it shows a message
    ''' and returns 0.
    ''' </summary>
    Public Function conta_operazioni_da_esportare_sian() As Integer
        query = ""

        Dim conta_operazioni As Integer = 0
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            ' Both joins are LEFT JOINs, but the WHERE tests on nomeclatore_sian.codsian and
            ' articoli.artsian reject the Null columns of an unmatched row. A movement is
            ' therefore counted only when it has a nomenclature row with a non-empty SIAN code, an
            ' article flagged artsian, and esportasian false. Example: a movement whose
            ' nomenclature has codsian '' is not counted.
            query = "SELECT COUNT(id_magazzino) FROM ( magazzino  LEFT JOIN nomeclatore_sian ON magazzino.fk_nomeclatore=nomeclatore_sian.id_nomeclatore) LEFT JOIN articoli ON magazzino.fk_articolo=articoli.id_prodotto WHERE nomeclatore_sian.codsian <>'' AND articoli.artsian=true AND esportasian=false"
            cmd.Connection = conn
            cmd.CommandText = query
            Dim numero_documenti_da_esportare As Integer = cmd.ExecuteScalar
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            conta_operazioni = numero_documenti_da_esportare
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, function_dll.titolo_libreria)
            conta_operazioni = 0
        End Try
        Return conta_operazioni
    End Function
    ''' <summary>
    ''' Sets the SIAN export flag on each listed movement and on its linked operation, all in one
    ''' transaction. It returns True after the commit, or False after a rollback and a message, in
    ''' which case no row of the batch is changed. An empty list commits nothing and returns True.
    ''' </summary>
    Public Function aggiornamento_esportazione_sian(ByVal objmag As List(Of tabella_movimenti_magazzino)) As Boolean
        query = ""
        Dim riuscito As Boolean = False
        Dim conn As New OleDbConnection
        Dim tr As OleDbTransaction = Nothing
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            ' Every command below is given tr, because OleDb refuses to run a command on a
            ' connection with a pending local transaction unless the command carries that
            ' transaction.
            tr = conn.BeginTransaction
            For i As Integer = 0 To objmag.Count - 1
                Dim cmdafr As New OleDbCommand
                cmdafr.Connection = conn
                ' The flag goes into the SQL text as the string form of esportasian, while id and
                ' year are parameters. They are added as @id_magazzino then @anno because OleDb
                ' binds parameters by position, not by name.
                query = "UPDATE magazzino SET esportasian=" & objmag.Item(i).esportasian & " WHERE id_magazzino=@id_magazzino AND anno=@anno"
                function_dll.aggiungi_parametro(cmdafr, "@id_magazzino", OleDbType.Integer, objmag.Item(i).id_magazzino)
                function_dll.aggiungi_parametro(cmdafr, "@anno", OleDbType.Integer, objmag.Item(i).anno)
                cmdafr.CommandText = query
                cmdafr.Transaction = tr
                cmdafr.ExecuteNonQuery()
                cmdafr.Dispose()
                cmdafr = Nothing
                ' When the movement points to a linked operation, that row of the same year gets
                ' the same flag, so both rows change together. Example: a list of three movements,
                ' one of which has id_operazione_precedente 42, runs four updates.
                If objmag.Item(i).id_operazione_precedente > 0 Then
                    Dim cmdmr As New OleDbCommand
                    cmdmr.Connection = conn
                    query = "UPDATE magazzino SET esportasian=" & objmag.Item(i).esportasian & " WHERE id_magazzino=@id_magazzino AND anno=@anno"
                    function_dll.aggiungi_parametro(cmdmr, "@id_magazzino", OleDbType.Integer, objmag.Item(i).id_operazione_precedente)
                    function_dll.aggiungi_parametro(cmdmr, "@anno", OleDbType.Integer, objmag.Item(i).anno)
                    cmdmr.CommandText = query
                    cmdmr.Transaction = tr
                    cmdmr.ExecuteNonQuery()
                    cmdmr.Dispose()
                    cmdmr = Nothing
                End If
            Next
            ' The commit comes only after the whole list, so a failure on any item also undoes the
            ' items before it.
            tr.Commit()
            tr.Dispose()
            tr = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            riuscito = True
        Catch ex As Exception
            tr.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            riuscito = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return riuscito
    End Function

    ''' <summary>
    ''' Rewrites the operation date of one movement, matched by id and year, in both data_operazione
    ''' and dataop1 from the same data_operazione value. It returns True after the commit, or False
    ''' after a rollback and a message.
    ''' </summary>
    Public Function aggiornamento_magazzino_solo_data_operazione(ByVal objmag As tabella_movimenti_magazzino) As Boolean
        query = ""
        Dim riuscito As Boolean = False
        Dim conn As New OleDbConnection
        Dim tr As OleDbTransaction = Nothing
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            tr = conn.BeginTransaction
            Dim cmdafr As New OleDbCommand
            cmdafr.Connection = conn
            query = "UPDATE magazzino SET data_operazione=@data_operazione,dataop1=@dataop1 WHERE id_magazzino=@id_magazzino AND anno=@anno"
            function_dll.aggiungi_parametro(cmdafr, "@data_operazione", OleDbType.Date, objmag.data_operazione)
            function_dll.aggiungi_parametro(cmdafr, "@dataop1", OleDbType.Date, objmag.data_operazione.ToString("dd/MM/yyyy"))
            function_dll.aggiungi_parametro(cmdafr, "@id_magazzino", OleDbType.Integer, objmag.id_magazzino)
            function_dll.aggiungi_parametro(cmdafr, "@anno", OleDbType.Integer, objmag.anno)
            cmdafr.CommandText = query
            cmdafr.Transaction = tr
            cmdafr.ExecuteNonQuery()
            tr.Commit()
            cmdafr.Dispose()
            cmdafr = Nothing
            tr.Dispose()
            tr = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            riuscito = True
        Catch ex As Exception
            tr.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            riuscito = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return riuscito
    End Function
    ''' <summary>
    ''' For each listed movement, writes the numbering fields: annual and SIAN operation numbers,
    ''' causal operation code, scale and scale counter, the self-invoice, invoice and receipt flags,
    ''' and the operation date. The same values go on the linked operation, and the whole list
    ''' shares one transaction: True after the commit, False after a rollback and a message.
    ''' </summary>
    Public Function aggiornamento_magazzino_solo_numerzioni(ByVal objmag As List(Of tabella_movimenti_magazzino)) As Boolean
        query = ""
        Dim riuscito As Boolean = False
        Dim conn As New OleDbConnection
        Dim tr As OleDbTransaction = Nothing
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            tr = conn.BeginTransaction
            For i As Integer = 0 To objmag.Count - 1
                Dim cmdafr As New OleDbCommand
                cmdafr.Connection = conn
                ' The eleven aggiungi_parametro calls follow the order of the placeholders in this
                ' text, from @nop to @anno. A new column needs its parameter inserted at the
                ' matching position, since OleDb binds by position.
                query = "UPDATE magazzino SET nop=@nop,nopsian=@nopsian,idop_causale=@idop_causale,bilancia=@bilancia,contatorebilancia=@contatorebilancia,autofattura1=@autofattura1,fattura1=@fattura1,emricv=@emricv,data_operazione=@data_operazione WHERE id_magazzino=@id_magazzino AND anno=@anno"
                function_dll.aggiungi_parametro(cmdafr, "@nop", OleDbType.Integer, objmag.Item(i).numero_operazione)
                function_dll.aggiungi_parametro(cmdafr, "@nopsian", OleDbType.Integer, objmag.Item(i).numero_operazioni_sian)
                function_dll.aggiungi_parametro(cmdafr, "@idop_causale", OleDbType.Integer, objmag.Item(i).cod_operazione_causale)
                ' Appending "" turns a Nothing bilancia into an empty string, so the parameter
                ' carries a text value.
                function_dll.aggiungi_parametro(cmdafr, "@bilancia", OleDbType.VarChar, objmag.Item(i).bilancia & "")
                function_dll.aggiungi_parametro(cmdafr, "@contatorebilancia", OleDbType.Integer, objmag.Item(i).numero_bilancia)
                function_dll.aggiungi_parametro(cmdafr, "@autofattura1", OleDbType.Boolean, objmag.Item(i).autofattura)
                function_dll.aggiungi_parametro(cmdafr, "@fattura1", OleDbType.Boolean, objmag.Item(i).fattura)
                function_dll.aggiungi_parametro(cmdafr, "@emricv", OleDbType.Boolean, objmag.Item(i).emette_ricevuta)
                function_dll.aggiungi_parametro(cmdafr, "@data_operazione", OleDbType.Date, objmag.Item(i).data_operazione)
                function_dll.aggiungi_parametro(cmdafr, "@id_magazzino", OleDbType.Integer, objmag.Item(i).id_magazzino)
                function_dll.aggiungi_parametro(cmdafr, "@anno", OleDbType.Integer, objmag.Item(i).anno)
                cmdafr.CommandText = query
                cmdafr.Transaction = tr
                cmdafr.ExecuteNonQuery()
                cmdafr.Dispose()
                cmdafr = Nothing
                ' The linked row gets exactly the current movement's values; only the id differs,
                ' with @id_magazzino bound to id_operazione_precedente and the year kept as the
                ' movement's anno.
                If objmag.Item(i).id_operazione_precedente > 0 Then
                    Dim cmdmr As New OleDbCommand
                    cmdmr.Connection = conn
                    query = "UPDATE magazzino SET nop=@nop,nopsian=@nopsian,idop_causale=@idop_causale,bilancia=@bilancia,contatorebilancia=@contatorebilancia,autofattura1=@autofattura1,fattura1=@fattura1,emricv=@emricv,data_operazione=@data_operazione WHERE id_magazzino=@id_magazzino AND anno=@anno"
                    function_dll.aggiungi_parametro(cmdmr, "@nop", OleDbType.Integer, objmag.Item(i).numero_operazione)
                    function_dll.aggiungi_parametro(cmdmr, "@nopsian", OleDbType.Integer, objmag.Item(i).numero_operazioni_sian)
                    function_dll.aggiungi_parametro(cmdmr, "@idop_causale", OleDbType.Integer, objmag.Item(i).cod_operazione_causale)
                    function_dll.aggiungi_parametro(cmdmr, "@bilancia", OleDbType.VarChar, objmag.Item(i).bilancia)
                    function_dll.aggiungi_parametro(cmdmr, "@contatorebilancia", OleDbType.Integer, objmag.Item(i).numero_bilancia)
                    function_dll.aggiungi_parametro(cmdmr, "@autofattura1", OleDbType.Boolean, objmag.Item(i).autofattura)
                    function_dll.aggiungi_parametro(cmdmr, "@fattura1", OleDbType.Boolean, objmag.Item(i).fattura)
                    function_dll.aggiungi_parametro(cmdmr, "@emricv", OleDbType.Boolean, objmag.Item(i).emette_ricevuta)
                    function_dll.aggiungi_parametro(cmdmr, "@data_operazione", OleDbType.Date, objmag.Item(i).data_operazione)
                    function_dll.aggiungi_parametro(cmdmr, "@id_magazzino", OleDbType.Integer, objmag.Item(i).id_operazione_precedente)
                    function_dll.aggiungi_parametro(cmdmr, "@anno", OleDbType.Integer, objmag.Item(i).anno)
                    cmdmr.CommandText = query
                    cmdmr.Transaction = tr
                    cmdmr.ExecuteNonQuery()
                    cmdmr.Dispose()
                    cmdmr = Nothing
                End If
            Next
            tr.Commit()
            tr.Dispose()
            tr = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            riuscito = True
        Catch ex As Exception
            tr.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            riuscito = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return riuscito
    End Function
    ''' <summary>
    ''' Writes the paid flag of each listed movement, matched by id and year. There is no
    ''' transaction, so each update is committed as it runs. An error shows a message and stops at
    ''' that item, leaving earlier items written and later ones untouched, and the Sub returns
    ''' nothing to tell the caller which happened.
    ''' </summary>
    Public Sub aggiorna_lista_pagamenti_magazzino(ByVal obj As List(Of tabella_movimenti_magazzino))
        query = ""
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            ' The text is set once; each pass builds a new command with its own three parameters
            ' in placeholder order.
            query = "UPDATE magazzino SET pagato=@pagato WHERE id_magazzino=@id_magazzino AND anno=@anno"
            For i As Integer = 0 To obj.Count - 1
                Dim cmd As New OleDbCommand
                cmd.Connection = conn
                function_dll.aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, obj.Item(i).pagato)
                function_dll.aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, obj.Item(i).id_magazzino)
                function_dll.aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.Item(i).anno)
                cmd.CommandText = query
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cmd = Nothing
            Next
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub
    ''' <summary>
    ''' Sums one column of a fund's movements for one article: the unloads when scarico is True, the
    ''' loads otherwise, so the result is a total of one kind, not a net balance. An anno of 0 or
    ''' less leaves the year out and sums every year. It returns 0 when no row matches or the query
    ''' fails.
    ''' </summary>
    Public Function giacenza_fondo(ByVal idfondo As Integer, ByVal idarticolo As Integer, ByVal scarico As Boolean, ByVal anno As Integer) As Double
        query = ""
        Dim GIAC As Double = 0
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            Select Case scarico
                Case True
                    query = "SELECT SUM(scarico) AS GIAC,fkfd FROM magazzino  WHERE fkfd=" & idfondo & " AND fk_articolo=" & idarticolo
                Case Else
                    query = "SELECT SUM(carico) AS GIAC,fkfd FROM magazzino  WHERE fkfd=" & idfondo & " AND fk_articolo=" & idarticolo
            End Select
            If anno > 0 Then
                query = query & " AND anno=" & anno
            End If
            ' Grouping on the already fixed fkfd yields at most one row. Example: idfondo 3,
            ' idarticolo 7, scarico True and anno 0 give "SELECT SUM(scarico) AS GIAC,fkfd FROM
            ' magazzino WHERE fkfd=3 AND fk_articolo=7 GROUP BY fkfd".
            query = query & " GROUP BY fkfd "
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            Dim dtr As OleDbDataReader = cmd.ExecuteReader
            ' With no row the loop never runs and GIAC stays 0; the result is passed back by
            ' assigning to the function name.
            While dtr.Read = True
                GIAC = dtr("giac")
            End While
            dtr.Close()
            dtr = Nothing
            cmd.Dispose()
            cmd = Nothing
            giacenza_fondo = GIAC
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            conn.Close()
            conn = Nothing
            giacenza_fondo = 0
        End Try
    End Function
    ''' <summary>
    ''' Sums only the loads (carico) of one article for one subject, fk_anagrafica, without
    ''' subtracting unloads. An anno of 0 or less spans every year. No matching row gives 0, and so
    ''' does a failed query, after a message.
    ''' </summary>
    Public Function giacenza_prodotto_persoggetto(ByVal idanag As Integer, ByVal idarticolo As Integer, ByVal anno As Integer) As Double
        query = ""
        Dim GIAC As Double = 0
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try

            query = "SELECT SUM(carico) AS GIAC,fk_anagrafica FROM magazzino  WHERE fk_anagrafica=" & idanag & " AND fk_articolo=" & idarticolo
            If anno > 0 Then
                query = query & " AND anno=" & anno
            End If
            query = query & " GROUP BY fk_anagrafica "
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            Dim dtr As OleDbDataReader = cmd.ExecuteReader
            While dtr.Read = True
                GIAC = dtr("giac")
            End While
            dtr.Close()
            dtr = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn = Nothing
            giacenza_prodotto_persoggetto = GIAC
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            conn.Close()
            conn = Nothing
            giacenza_prodotto_persoggetto = 0
        End Try
    End Function
    ''' <summary>
    ''' Deletes, in one transaction, the rows of the given year whose fk_magazzino points to the
    ''' given movement and that carry a container (fk_recipiente &gt; 0); rows of that movement
    ''' without a container are kept. It returns True after the commit, or False after a rollback
    ''' and a message.
    ''' </summary>
    Public Function elimina__movimenti_recipienti_per_magazzino(ByVal anno_esercizio As Integer, ByVal id_magazzino As Integer) As Boolean
        query = ""
        Dim conn As New OleDbConnection
        Dim riuscito As Boolean = False
        Dim tr As OleDbTransaction = Nothing
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            tr = conn.BeginTransaction
            Dim cmdafr As New OleDbCommand
            cmdafr.Connection = conn
            query = "DELETE FROM magazzino "
            ' The two integers are written straight into the text. When no row matches, the delete
            ' still commits and the function returns True.
            query = query & " WHERE anno=" & anno_esercizio & " AND fk_magazzino=" & id_magazzino & " AND fk_recipiente >0"
            cmdafr.CommandText = query
            cmdafr.Transaction = tr
            cmdafr.ExecuteNonQuery()
            tr.Commit()
            cmdafr.Dispose()
            cmdafr = Nothing
            tr.Dispose()
            tr = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            riuscito = True
        Catch ex As Exception
            tr.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            riuscito = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try

        Return riuscito
    End Function
    ''' <summary>
    ''' Returns the stock of obj's container as loads minus unloads per article and vintage, keeping
    ''' only groups whose balance is above 0. One such group gives its balance and none gives 0.
    ''' More than one means two article and vintage pairs hold stock at once, so a warning is shown
    ''' and 0 is returned.
    ''' </summary>
    Public Function giacenza_recipiente(ByVal obj As tabella_movimenti_magazzino) As Double
        Dim qtagiacenza As Double = 0
        query = ""
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            query = "SELECT fk_articolo,SUM(carico) AS totcar ,SUM(scarico) AS totscar FROM magazzino WHERE fk_recipiente=" & obj.fk_recipiente
            ' With an operation number, the sum stops before that operation: rows of obj's year
            ' dated on or before its date and with a lower nop. Without one, the whole year
            ' counts. The date is written as #MM/dd/yyyy# because Access date literals read month
            ' first.
            If obj.numero_operazione > 0 Then
                query = query & " AND anno=" & obj.anno & "  AND data_operazione <= #" & obj.data_operazione.ToString("MM/dd/yyyy") & "# AND nop< " & obj.numero_operazione
            Else
                query = query & " AND anno=" & obj.anno
            End If
            ' HAVING drops groups whose balance is zero or below, so an emptied earlier vintage
            ' does not count. Example: article 4, vintage A, with 500 loaded and 200 unloaded as
            ' the only group left returns 300. If vintage B still holds 50, two groups remain and
            ' the result is 0.
            query = query & " GROUP BY fk_articolo,annata HAVING SUM(carico)-SUM(scarico) >0"

            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            Dim dtr As OleDbDataReader = cmd.ExecuteReader
            If dtr.HasRows = True Then
                Dim cont_ril As Byte = 0
                While dtr.Read = True
                    ' Each read overwrites qtagiacenza, so after the loop it holds the last
                    ' group's balance, which is the only one when cont_ril ends at 1.
                    qtagiacenza = dtr("totcar") - dtr("totscar")
                    cont_ril = cont_ril + 1
                End While
                If cont_ril > 1 Then
                    MsgBox("Attenzione doppia giacenza", MsgBoxStyle.Exclamation, "Errore")
                    qtagiacenza = 0
                    cmd = Nothing
                    dtr = Nothing
                    conn.Close()
                    conn = Nothing
                    Return qtagiacenza
                End If
            Else
                ' No group with positive stock: the container counts as empty and 0 is returned at
                ' once.
                qtagiacenza = 0
                cmd = Nothing
                dtr = Nothing
                conn.Close()
                conn = Nothing
                Return qtagiacenza
            End If
            dtr.Close()
            cmd.Dispose()
            conn.Close()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn = Nothing
            qtagiacenza = 0
            MsgBox(ex.Message)
        End Try
        Return qtagiacenza
    End Function
    ''' <summary>
    ''' Returns how much more the container can hold as of obj's date: its capacity, read with
    ''' manager_tabella_recipienti.dettagli_record, minus its stock plus qtacarico. No stock row
    ''' gives the full capacity, and any failure inside the Try gives 0 with no message.
    ''' </summary>
    Public Function disponibilita_recipiente(ByVal obj As tabella_movimenti_magazzino, ByVal qtacarico As Double) As Double
        Dim qtagiacenza As Double = 0
        query = ""
        Dim conn As New OleDbConnection(stringa_di_connesione)
        conn.Open()
        Try
            query = "SELECT SUM(carico)-SUM(scarico) AS GIAC FROM magazzino WHERE fk_recipiente=" & obj.fk_recipiente
            ' Only the date limits the sum, so every year and every operation of that day count,
            ' unlike giacenza_recipiente, which also filters on year and nop.
            query = query & "  AND data_operazione <= #" & obj.data_operazione.ToString("MM/dd/yyyy") & "#"
            query = query & " GROUP BY fk_recipiente"

            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            Dim dtr As OleDbDataReader = cmd.ExecuteReader
            ' The capacity is read before the rows are checked because every branch below needs
            ' it; the lookup uses its own manager built on the same connection string.
            Dim cf As New tabella_recipienti
            cf.id_recipiente = obj.fk_recipiente
            Dim mf As New manager_tabella_recipienti(stringa_di_connesione)
            cf = mf.dettagli_record(cf)
            mf = Nothing
            If dtr.HasRows = True Then
                Dim cont_ril As Byte = 0
                While dtr.Read = True
                    qtagiacenza = dtr("GIAC")
                    cont_ril = cont_ril + 1
                End While
                ' Grouping on the fixed fk_recipiente gives one row; if more than one came back, a
                ' warning is shown and the full capacity is returned.
                If cont_ril > 1 Then
                    MsgBox("Attenzione doppia giacenza", MsgBoxStyle.Exclamation)
                    disponibilita_recipiente = cf.capacita
                    cmd = Nothing
                    dtr = Nothing
                    conn.Close()
                    conn = Nothing
                    Return disponibilita_recipiente
                Else
                    cmd = Nothing
                    dtr = Nothing
                    conn.Close()
                    conn = Nothing
                    ' qtacarico is added back on top of the free space. Example: capacity 1000,
                    ' stock 600 up to the date and qtacarico 150 give 1000 - 600 + 150 = 550.
                    disponibilita_recipiente = cf.capacita - qtagiacenza + qtacarico
                    Return disponibilita_recipiente
                End If
            Else
                disponibilita_recipiente = cf.capacita
                cmd = Nothing
                dtr = Nothing
                conn.Close()
                conn = Nothing
                Return disponibilita_recipiente
            End If
        Catch ex As Exception
            conn.Close()
            conn = Nothing
            disponibilita_recipiente = 0
        End Try
    End Function
    ''' <summary>
    ''' Returns a container's stock before one operation on the caller's connection and transaction,
    ''' so the sum includes rows the caller has written but not yet committed. Rows count when dated
    ''' on or before obj's date with a lower nop, and of the same vintage when annata is not empty.
    ''' It overwrites the class-level query, and a failure shows a message and gives 0.
    ''' </summary>
    Private Function giacenza_dopo_aggiornamento(ByVal conn As OleDbConnection, ByVal tr As OleDbTransaction, ByVal objric As tabella_movimenti_magazzino) As Double
        query = ""
        Dim qtagiacenza As Double = 0
        Try
            query = "SELECT SUM(carico)-SUM(scarico) AS GIAC FROM magazzino WHERE fk_recipiente=" & objric.fk_recipiente
            If objric.annata <> "" Then
                query = query & " AND annata=@annata"
            End If
            query = query & "  AND data_operazione <= #" & objric.data_operazione.ToString("MM/dd/yyyy") & "# AND nop <" & objric.numero_operazione

            query = query & " GROUP BY fk_recipiente"
            Dim cmd As New OleDbCommand
            cmd.Connection = conn
            ' Needed whenever the caller's connection has a pending transaction, since OleDb
            ' refuses a command on such a connection unless it carries that transaction.
            cmd.Transaction = tr
            cmd.CommandText = query
            If objric.annata <> "" Then
                function_dll.aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, objric.annata)
            End If
            ' Grouping on the fixed fk_recipiente returns one row or none; with none,
            ' ExecuteScalar gives Nothing, which converts to 0.
            qtagiacenza = cmd.ExecuteScalar
        Catch ex As Exception
            qtagiacenza = 0
            MsgBox(ex.Message)
        End Try
        Return qtagiacenza
    End Function
    ''' <summary>
    ''' Stock before one operation, the opening balance of a running-stock list: loads minus unloads
    ''' of the rows with the same container (the milling container when obj gives one), packaged
    ''' lot, register, article and vintage that come before it in the lists' order, that is dated
    ''' earlier, or at the same date and time with a lower nop. A key of 0 or an empty vintage is
    ''' not applied. Runs on the caller's open connection, which stays open.
    ''' </summary>
    Public Function giacenza_prima_recipiente(ByVal conn As OleDbConnection, ByVal obj As tabella_movimenti_magazzino) As Double
        Dim qtagiacenza As Double = 0
        Try
            Dim cmd As New OleDbCommand
            ' No transaction is set on this command, so the caller's connection must have no
            ' pending transaction or OleDb refuses to run it.
            cmd.Connection = conn
            ' A local text, not the class-level query, because the callers are still reading the
            ' result of their own query.
            Dim sql_giacenza As String = "SELECT SUM(carico)-SUM(scarico) AS GIAC FROM magazzino WHERE (data_operazione<@data_operazione OR (data_operazione=@data_operazione1 AND nop<@nop))"
            ' OleDb binds by position, so the same date is bound twice, once for each of its
            ' placeholders, and each optional filter below appends its text and its parameter
            ' together to keep the order. Example: for obj dated D with nop 12, rows before D
            ' count and a row on D with nop 5 counts, but nop 12 and 15 do not.
            aggiungi_parametro(cmd, "@data_operazione", OleDbType.Date, obj.data_operazione)
            aggiungi_parametro(cmd, "@data_operazione1", OleDbType.Date, obj.data_operazione)
            aggiungi_parametro(cmd, "@nop", OleDbType.Integer, obj.numero_operazione)
            ' The milling container replaces fk_recipiente only when fk_recipiente is set as well.
            ' With fk_recipiente 0, no container filter is added at all, even if
            ' fkrecipiente_per_molitura is set.
            If obj.fk_recipiente > 0 And obj.fkrecipiente_per_molitura > 0 Then
                sql_giacenza &= " AND fkrecmol=@fkrecmol"
                aggiungi_parametro(cmd, "@fkrecmol", OleDbType.Integer, obj.fkrecipiente_per_molitura)
            ElseIf obj.fk_recipiente > 0 Then
                sql_giacenza &= " AND fk_recipiente=@fk_recipiente"
                aggiungi_parametro(cmd, "@fk_recipiente", OleDbType.Integer, obj.fk_recipiente)
            End If
            If obj.fk_lotto_confezionato > 0 Then
                sql_giacenza &= " AND fk_lotto_confezionato=@fk_lotto_confezionato"
                aggiungi_parametro(cmd, "@fk_lotto_confezionato", OleDbType.Integer, obj.fk_lotto_confezionato)
            End If
            If obj.fk_registro > 0 Then
                sql_giacenza &= " AND fk_registro=@fk_registro"
                aggiungi_parametro(cmd, "@fk_registro", OleDbType.Integer, obj.fk_registro)
            End If
            If obj.fk_articolo > 0 Then
                sql_giacenza &= " AND fk_articolo=@fk_articolo"
                aggiungi_parametro(cmd, "@fk_articolo", OleDbType.Integer, obj.fk_articolo)
            End If
            If obj.annata <> "" Then
                sql_giacenza &= " AND annata=@annata"
                aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, obj.annata)
            End If
            cmd.CommandText = sql_giacenza
            ' With no matching rows the sum is Null, which counts as 0.
            Dim risultato As Object = cmd.ExecuteScalar
            If IsNumeric(risultato) Then qtagiacenza = risultato
            cmd.Dispose()
            cmd = Nothing
        Catch ex As Exception
            qtagiacenza = 0
            MsgBox(ex.Message)
        End Try
        Return qtagiacenza
    End Function
    ''' <summary>
    ''' Writes the price edited in the movement list on the movement matched by id and year: the same
    ''' update as aggiorna_singolo_prezzo, which does the work.
    ''' </summary>
    Public Function aggiornamento_prezzo(ByVal objmag As tabella_movimenti_magazzino) As Boolean
        Return aggiorna_singolo_prezzo(objmag)
    End Function
    ''' <summary>
    ''' Writes position, total packages and plate on every movement of one document row (header,
    ''' row and year), in a transaction that is rolled back on error.
    ''' </summary>
    Public Function aggiornamento_posizione_colli_targa(ByVal objmag As tabella_movimenti_magazzino) As Boolean
        query = ""
        Dim riuscito As Boolean = False
        Dim conn As New OleDbConnection
        Dim tr As OleDbTransaction = Nothing
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            tr = conn.BeginTransaction
            Dim cmdafr As New OleDbCommand
            cmdafr.Connection = conn
            query = "UPDATE magazzino SET poszn=@poszn,collitot=@collitot,targa=@targa WHERE fk_testata_documento=@fk_testata_documento AND fk_rigo_documento=@fk_rigo_documento AND anno=@anno"
            ' Appending "" turns a Nothing position or plate into an empty string. The parameters
            ' follow placeholder order, the three values then the three keys, since OleDb binds by
            ' position.
            function_dll.aggiungi_parametro(cmdafr, "@poszn", OleDbType.VarChar, objmag.posizione & "")
            function_dll.aggiungi_parametro(cmdafr, "@collitot", OleDbType.Double, objmag.colli_totali)
            function_dll.aggiungi_parametro(cmdafr, "@targa", OleDbType.VarChar, objmag.targa & "")
            function_dll.aggiungi_parametro(cmdafr, "@fk_testata_documento", OleDbType.Integer, objmag.fk_testata_documento)
            function_dll.aggiungi_parametro(cmdafr, "@fk_rigo_documento", OleDbType.Integer, objmag.fk_rigo_documento)
            function_dll.aggiungi_parametro(cmdafr, "@anno", OleDbType.Integer, objmag.anno)
            cmdafr.CommandText = query
            cmdafr.Transaction = tr
            cmdafr.ExecuteNonQuery()
            tr.Commit()
            cmdafr.Dispose()
            cmdafr = Nothing
            tr.Dispose()
            tr = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            riuscito = True
        Catch ex As Exception
            tr.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            riuscito = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return riuscito
    End Function
    ''' <summary>
    ''' Writes the annual and SIAN operation numbers of one movement and, like
    ''' aggiornamento_magazzino_solo_numerzioni, the same numbers on its linked operation, in one
    ''' transaction that is rolled back on error.
    ''' </summary>
    Public Function aggiornamento_nop_nopsian(ByVal objmag As tabella_movimenti_magazzino) As Boolean
        query = ""
        Dim riuscito As Boolean = False
        Dim conn As New OleDbConnection
        Dim tr As OleDbTransaction = Nothing
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            tr = conn.BeginTransaction
            Dim cmdafr As New OleDbCommand
            cmdafr.Connection = conn
            ' The same text is reused for the linked row below; only the value bound to
            ' @id_magazzino changes.
            query = "UPDATE magazzino SET nop=@nop,nopsian=@nopsian WHERE id_magazzino=@id_magazzino AND anno=@anno"
            function_dll.aggiungi_parametro(cmdafr, "@nop", OleDbType.Integer, objmag.numero_operazione)
            function_dll.aggiungi_parametro(cmdafr, "@nopsian", OleDbType.Integer, objmag.numero_operazioni_sian)
            function_dll.aggiungi_parametro(cmdafr, "@id_magazzino", OleDbType.Integer, objmag.id_magazzino)
            function_dll.aggiungi_parametro(cmdafr, "@anno", OleDbType.Integer, objmag.anno)
            cmdafr.CommandText = query
            cmdafr.Transaction = tr
            cmdafr.ExecuteNonQuery()
            cmdafr.Dispose()
            cmdafr = Nothing
            If objmag.id_operazione_precedente > 0 Then
                Dim cmdmr As New OleDbCommand
                cmdmr.Connection = conn
                ' A new command gets the four parameters again in the same order, with
                ' id_operazione_precedente in the @id_magazzino slot and the movement's own year.
                function_dll.aggiungi_parametro(cmdmr, "@nop", OleDbType.Integer, objmag.numero_operazione)
                function_dll.aggiungi_parametro(cmdmr, "@nopsian", OleDbType.Integer, objmag.numero_operazioni_sian)
                function_dll.aggiungi_parametro(cmdmr, "@id_magazzino", OleDbType.Integer, objmag.id_operazione_precedente)
                function_dll.aggiungi_parametro(cmdmr, "@anno", OleDbType.Integer, objmag.anno)
                cmdmr.CommandText = query
                cmdmr.Transaction = tr
                cmdmr.ExecuteNonQuery()
                cmdmr.Dispose()
                cmdmr = Nothing
            End If
            ' Both updates are committed together; on an error the rollback keeps neither.
            tr.Commit()
            tr.Dispose()
            tr = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            riuscito = True
        Catch ex As Exception
            tr.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            riuscito = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return riuscito
    End Function

End Class
