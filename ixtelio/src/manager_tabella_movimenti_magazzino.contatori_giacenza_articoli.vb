' Hands out sequence numbers for warehouse movements and computes per-article stock balances, all
' over OleDb connections opened and closed inside each method. The counter methods read a stored
' value or the highest existing number and return it plus one. Only contatore_record and
' contatore_lottorecipiente also write the new value back, inside the same transaction as the
' read. The two giacenza methods build a SELECT by string concatenation from the fields of a
' filter object and return one list entry per aggregated group whose balance is not zero. Every
' method shares the class-level query field, resets it to an empty string first and reads
' stringa_di_connesione for the connection; failures show a message box and return -1 or Nothing
' instead of throwing.
Imports System.Data.OleDb

Partial Public Class manager_tabella_movimenti_magazzino

    ''' <summary>
    ''' Increments the counter in the indici row whose idindice is 30 and returns the new value, so
    ''' a stored 120 becomes 121 in the table and 121 is returned. The anno argument takes no part
    ''' in the lookup. Open runs before the Try, so a failure to connect reaches the caller as an
    ''' exception rather than as -1.
    ''' </summary>
    Public Function contatore_record(ByVal anno As Integer) As Integer
        query = ""
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            ' Starts at -1 so the failure value matches what the Catch branch returns.
            Dim risultato_contatore As Integer = -1
            ' The SELECT and the UPDATE share one transaction, so the increment and the write-back
            ' are committed or rolled back together.
            transazione = connessione.BeginTransaction
            Dim comando_recupero As New OleDbCommand
            query = "SELECT numeroindice FROM indici WHERE idindice=30"
            comando_recupero.Connection = connessione
            comando_recupero.CommandText = query
            comando_recupero.Transaction = transazione
            ' If no row matches, ExecuteScalar returns Nothing, which converts to 0, so the first
            ' number handed out is 1.
            Dim trovato As Integer = comando_recupero.ExecuteScalar
            trovato += 1
            comando_recupero.Dispose()
            comando_recupero = Nothing
            Dim comando_aggiornamento As New OleDbCommand
            ' The new value is concatenated straight into the UPDATE text; it is an Integer, so
            ' only digits end up in the SQL.
            query = "UPDATE indici SET numeroindice=" & trovato & " WHERE idindice=30"
            comando_aggiornamento.Connection = connessione
            comando_aggiornamento.CommandText = query
            comando_aggiornamento.Transaction = transazione
            comando_aggiornamento.ExecuteNonQuery()
            comando_aggiornamento.Dispose()
            comando_aggiornamento = Nothing
            ' The commit comes before the connection is closed, so the new counter is stored
            ' before the value is returned.
            transazione.Commit()
            transazione = Nothing
            connessione.Close()
            connessione = Nothing
            risultato_contatore = trovato
            Return risultato_contatore
        Catch ex As Exception
            ' Undoes a possibly executed UPDATE so the stored counter stays at its old value;
            ' callers must treat -1 as "no number assigned".
            transazione.Rollback()
            transazione.Dispose()
            connessione.Close()
            connessione = Nothing
            transazione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Same read, increment and write-back pattern as contatore_record, applied to the single
    ''' counter column of contatorelottorec.
    ''' </summary>
    Public Function contatore_lottorecipiente() As Integer
        query = ""
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            Dim risultato_contatore As Integer = -1
            transazione = connessione.BeginTransaction
            Dim comando_recupero As New OleDbCommand
            ' There is no WHERE clause, so ExecuteScalar takes idcont from whichever row the
            ' provider returns first.
            query = "SELECT idcont FROM contatorelottorec"
            comando_recupero.Connection = connessione
            comando_recupero.CommandText = query
            comando_recupero.Transaction = transazione
            ' On an empty table this yields 0, so 1 is returned, but the UPDATE below then changes
            ' no rows and nothing is stored.
            Dim trovato As Integer = comando_recupero.ExecuteScalar
            trovato += 1
            comando_recupero.Dispose()
            comando_recupero = Nothing
            Dim comando_aggiornamento As New OleDbCommand
            ' Without a WHERE clause the UPDATE writes the new value into every row of
            ' contatorelottorec.
            query = "UPDATE contatorelottorec SET idcont=" & trovato
            comando_aggiornamento.Connection = connessione
            comando_aggiornamento.CommandText = query
            comando_aggiornamento.Transaction = transazione
            comando_aggiornamento.ExecuteNonQuery()
            comando_aggiornamento.Dispose()
            comando_aggiornamento = Nothing
            transazione.Commit()
            transazione = Nothing
            connessione.Close()
            connessione = Nothing
            risultato_contatore = trovato
            Return risultato_contatore
        Catch ex As Exception
            transazione.Rollback()
            transazione.Dispose()
            connessione.Close()
            connessione = Nothing
            transazione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Returns the next operation number for a year as the highest nop recorded for that anno plus
    ''' one; nothing is written, so two calls made before a movement is saved return the same
    ''' number.
    ''' </summary>
    Public Function contatore_numero_operazione(ByVal anno As Integer) As Integer
        query = ""
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            Dim risultato_contatore As Integer = -1
            transazione = connessione.BeginTransaction
            Dim comando_recupero As New OleDbCommand
            ' TOP 1 together with ORDER BY nop DESC picks the maximum; if nop values 1, 2 and 41
            ' exist for the year, 41 is read and 42 returned.
            query = "SELECT TOP 1 nop FROM magazzino WHERE anno=@anno ORDER BY nop DESC"
            comando_recupero.Connection = connessione

            ' aggiungi_parametro belongs to function_dll and is called here to bind the anno
            ' argument to the @anno placeholder.
            function_dll.aggiungi_parametro(comando_recupero, "@anno", OleDbType.Integer, anno)

            comando_recupero.CommandText = query
            comando_recupero.Transaction = transazione
            Dim trovato As Integer = comando_recupero.ExecuteScalar
            ' An Integer compared with Nothing is compared with 0, so both "no rows" and a stored
            ' maximum of 0 lead to 1.
            If trovato = Nothing Then
                trovato = 1
            Else
                trovato += 1
            End If
            comando_recupero.Dispose()
            comando_recupero = Nothing
            ' The transaction only wraps a read, so the commit changes no data; it simply ends the
            ' transaction before the connection is released.
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            risultato_contatore = trovato
            Return risultato_contatore
        Catch ex As Exception
            transazione.Rollback()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Same as contatore_numero_operazione, but the numbering restarts for each exact
    ''' data_operazione value within one warehouse (fk_magazzino).
    ''' </summary>
    Public Function contatore_numero_operazione_prima(ByVal data_operazione As Date, ByVal magazzino As Integer) As Integer
        query = ""
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            Dim risultato_contatore As Integer = -1
            transazione = connessione.BeginTransaction
            Dim comando_recupero As New OleDbCommand
            ' The date is compared for exact equality, including any time part, so movements
            ' stored with a different time on the same day count as another group.
            query = "SELECT TOP 1 nop FROM magazzino WHERE data_operazione=@data_operazione AND fk_magazzino=@fk_magazzino ORDER BY nop DESC"
            comando_recupero.Connection = connessione

            ' OleDb binds parameters by position, so @data_operazione must be added before
            ' @fk_magazzino, matching their order in the WHERE clause.
            function_dll.aggiungi_parametro(comando_recupero, "@data_operazione", OleDbType.Date, data_operazione)
            function_dll.aggiungi_parametro(comando_recupero, "@fk_magazzino", OleDbType.Integer, magazzino)

            comando_recupero.CommandText = query
            comando_recupero.Transaction = transazione
            Dim trovato As Integer = comando_recupero.ExecuteScalar
            If trovato = Nothing Then
                trovato = 1
            Else
                trovato += 1
            End If
            comando_recupero.Dispose()
            comando_recupero = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            risultato_contatore = trovato
            Return risultato_contatore
        Catch ex As Exception
            transazione.Rollback()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            Return -1
        End Try
    End Function
    ''' <summary>
    ''' Like contatore_numero_operazione_prima, but it reads and increments the separate nopsian
    ''' column, so this sequence runs independently of nop.
    ''' </summary>
    Public Function contatore_numero_operazione_sian(ByVal data_operazione As Date, ByVal magazzino As Integer) As Integer
        query = ""
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            Dim risultato_contatore As Integer = -1
            transazione = connessione.BeginTransaction
            Dim comando_recupero As New OleDbCommand
            ' Filters on the same date and warehouse as contatore_numero_operazione_prima; only
            ' the selected and sorted column changes.
            query = "SELECT TOP 1 nopsian FROM magazzino WHERE data_operazione=@data_operazione AND fk_magazzino=@fk_magazzino ORDER BY nopsian DESC"
            comando_recupero.Connection = connessione

            function_dll.aggiungi_parametro(comando_recupero, "@data_operazione", OleDbType.Date, data_operazione)
            function_dll.aggiungi_parametro(comando_recupero, "@fk_magazzino", OleDbType.Integer, magazzino)

            comando_recupero.CommandText = query
            comando_recupero.Transaction = transazione
            Dim trovato As Integer = comando_recupero.ExecuteScalar
            If trovato = Nothing Then
                trovato = 1
            Else
                trovato += 1
            End If
            comando_recupero.Dispose()
            comando_recupero = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            risultato_contatore = trovato
            Return risultato_contatore
        Catch ex As Exception
            transazione.Rollback()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the next contatorebilancia value for one bilancia within the calendar year of
    ''' data_operazione, as the highest existing value plus one, or 1 when there is none.
    ''' </summary>
    Public Function contatore_numero_operazione_bilancia(ByVal anno As Integer, ByVal bilancia As String) As Integer
        query = ""
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            Dim risultato_contatore As Integer = -1
            transazione = connessione.BeginTransaction
            Dim comando_recupero As New OleDbCommand
            query = "SELECT TOP 1 contatorebilancia FROM magazzino WHERE anno=@anno AND bilancia=@bilancia ORDER BY contatorebilancia DESC"
            ' This assignment replaces the previous text, so the year filter uses
            ' YEAR(data_operazione) with anno concatenated as a number, and @bilancia is the only
            ' placeholder left to bind.
            query = "SELECT TOP 1 contatorebilancia FROM magazzino WHERE YEAR(data_operazione)=" & anno & " AND bilancia=@bilancia ORDER BY contatorebilancia DESC"
            comando_recupero.Connection = connessione

            ' A single parameter matches the single placeholder left in the final query text.
            function_dll.aggiungi_parametro(comando_recupero, "@bilancia", OleDbType.VarChar, bilancia)

            comando_recupero.CommandText = query
            comando_recupero.Transaction = transazione
            ' With no matching movement for that year and bilancia this converts Nothing to 0, and
            ' the check below turns it into 1.
            Dim trovato As Integer = comando_recupero.ExecuteScalar
            If trovato = Nothing Then
                trovato = 1
            Else
                trovato += 1
            End If
            comando_recupero.Dispose()
            comando_recupero = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            risultato_contatore = trovato
            Return risultato_contatore
        Catch ex As Exception
            transazione.Rollback()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' Returns the stock balance per article, cultivar and annata, filtered by whichever fields of
    ''' obj are set. It returns Nothing when no rows come back or an error occurs, and it can return
    ''' an empty list when every group balances to zero, so callers must check for both.
    ''' </summary>
    Public Function giacenza_articoli_per_magazzino(ByVal obj As tabella_movimenti_magazzino) As List(Of tabella_movimenti_magazzino)
        query = ""
        Dim connessione As OleDbConnection
        Dim lista As List(Of tabella_movimenti_magazzino) = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try

            ' The five columns selected here are the same five listed in the GROUP BY at the end;
            ' the aliases are the names the reader uses below.
            query = "SELECT fk_articolo,articoli.fkcultivar AS fkcult,annata,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscult"
            ' Chooses how GIAC is computed: with both solo flags off it is loads minus unloads
            ' (carico 100, scarico 30 gives 70); solo_carico alone sums only carico; solo_scarico
            ' alone sums only scarico.
            If obj.attiva_ricerca_per_molitura = False Then
                If obj.solo_carico = False And obj.solo_scarico = False Then
                    query &= ",SUM(carico)-SUM(scarico) AS GIAC"
                Else
                    If obj.solo_carico = True And obj.solo_scarico = False Then
                        query &= ",SUM(carico) AS GIAC"
                    End If
                    If obj.solo_carico = False And obj.solo_scarico = True Then
                        query &= ",SUM(scarico) AS GIAC"
                    End If
                End If
            Else
                ' In the molitura search, sold quantity replaces scarico, so carico 100 and
                ' qtavendita 45 give a GIAC of 55.
                query &= ",SUM(carico)-SUM(qtavendita) AS GIAC"
            End If

            ' The inner join drops movements whose article no longer exists; the left join keeps
            ' articles without a cultivar, whose dscult then reads as an empty string.
            query &= " FROM ( magazzino INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo) LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar"
            ' Records whether a WHERE has been emitted yet, so the first active filter starts with
            ' WHERE and each later one with AND.
            Dim clausola_where As Boolean = False
            ' Ids of zero or less mean "no filter". For example, fk_magazzino 0 and fk_registro 3
            ' give " WHERE articoli.fkregistro=3", and a following fk_articolo 12 adds " AND
            ' magazzino.fk_articolo=12".
            If obj.fk_magazzino > 0 Then
                If clausola_where = True Then
                    query &= " AND fk_magazzino=" & obj.fk_magazzino
                Else
                    query &= " WHERE fk_magazzino=" & obj.fk_magazzino
                End If
                clausola_where = True
            End If
            If obj.fk_registro > 0 Then
                If clausola_where = True Then
                    query &= " AND articoli.fkregistro=" & obj.fk_registro
                Else
                    query &= " WHERE articoli.fkregistro=" & obj.fk_registro
                End If
                clausola_where = True
            End If
            If obj.fk_articolo > 0 Then
                If clausola_where = True Then
                    query &= " AND magazzino.fk_articolo=" & obj.fk_articolo
                Else
                    query &= " WHERE magazzino.fk_articolo=" & obj.fk_articolo
                End If
                clausola_where = True
            End If


            ' The molite filter is tied to the same flag that switched GIAC to qtavendita above,
            ' so the two always apply together.
            If obj.attiva_ricerca_per_molitura = True Then
                If clausola_where = True Then
                    query &= " AND magazzino.molite=" & obj.molite
                Else
                    query &= " WHERE magazzino.molite=" & obj.molite
                End If
                clausola_where = True
            End If

            If obj.fk_categoria_sian > 0 Then
                If clausola_where = True Then
                    query &= " AND articoli.fk_idcatsian=" & obj.fk_categoria_sian
                Else
                    query &= " WHERE articoli.fk_idcatsian=" & obj.fk_categoria_sian
                End If
                clausola_where = True
            End If
            If obj.fk_origine_sian > 0 Then
                If clausola_where = True Then
                    query &= " AND articoli.fk_idorsian=" & obj.fk_origine_sian
                Else
                    query &= " WHERE articoli.fk_idorsian=" & obj.fk_origine_sian
                End If
                clausola_where = True
            End If
            ' The description goes through the @dsorsp parameter rather than into the SQL text; an
            ' empty string skips the filter.
            If obj.descrizione_origine_specifica_sian <> "" Then
                If clausola_where = True Then
                    query &= " AND articoli.dsorsp=@dsorsp"
                Else
                    query &= " WHERE articoli.dsorsp=@dsorsp"
                End If
                clausola_where = True
            End If

            ' With lavorazione on, all five article flags are forced to match exactly, so a
            ' property left False means "must be false", not "any value". With lavorazione off,
            ' none of them filters.
            If obj.lavorazione = True Then
                If obj.estratto_freddo = True Then
                    If clausola_where = True Then
                        query &= " AND articoli.ef=true"
                    Else
                        query &= " WHERE articoli.ef=true"
                    End If
                    clausola_where = True
                Else
                    If clausola_where = True Then
                        query &= " AND articoli.ef=False"
                    Else
                        query &= " WHERE articoli.ef=False"
                    End If
                    clausola_where = True
                End If
                If obj.prima_spremitura = True Then
                    If clausola_where = True Then
                        query &= " AND articoli.psp=true"
                    Else
                        query &= " WHERE articoli.psp=true"
                    End If
                    clausola_where = True
                Else
                    If clausola_where = True Then
                        query &= " AND articoli.psp=False"
                    Else
                        query &= " WHERE articoli.psp=False"
                    End If
                    clausola_where = True
                End If
                If obj.biologico = True Then
                    If clausola_where = True Then
                        query &= " AND articoli.bio=true"
                    Else
                        query &= " WHERE articoli.bio=true"
                    End If
                    clausola_where = True
                Else
                    If clausola_where = True Then
                        query &= " AND articoli.bio=False"
                    Else
                        query &= " WHERE articoli.bio=False"
                    End If
                    clausola_where = True
                End If
                If obj.conto_terzi = True Then
                    If clausola_where = True Then
                        query &= " AND articoli.ct=true"
                    Else
                        query &= " WHERE articoli.ct=true"
                    End If
                    clausola_where = True
                Else
                    If clausola_where = True Then
                        query &= " AND articoli.ct=False"
                    Else
                        query &= " WHERE articoli.ct=False"
                    End If
                    clausola_where = True
                End If
                If obj.in_conversione = True Then
                    If clausola_where = True Then
                        query &= " AND articoli.incv=true"
                    Else
                        query &= " WHERE articoli.incv=true"
                    End If
                    clausola_where = True
                Else
                    If clausola_where = True Then
                        query &= " AND articoli.incv=False"
                    Else
                        query &= " WHERE articoli.incv=False"
                    End If
                    clausola_where = True
                End If
            End If

            ' Filters on the cultivar stored on the article, not on the movement.
            If obj.fk_cultivar > 0 Then
                If clausola_where = True Then
                    query &= " AND articoli.fkcultivar=" & obj.fk_cultivar
                Else
                    query &= " WHERE articoli.fkcultivar=" & obj.fk_cultivar
                End If
                clausola_where = True
            End If
            ' Only non-empty annata values filter. The placeholder comes after @dsorsp in the
            ' text, and the parameters are added in that same order further down.
            If obj.annata <> "" Then
                If clausola_where = True Then
                    query &= " AND annata=@annata"
                Else
                    query &= " WHERE annata=@annata"
                End If
                clausola_where = True
            End If
            ' Adds a cut-off only when IsDate accepts data_giacenza, so the balance counts
            ' movements up to and including that moment.
            If IsDate(obj.data_giacenza) Then
                Dim giorno_max As Date = obj.data_giacenza
                If clausola_where = True Then
                    ' The # delimiters expect month first, and the time is kept to the minute, so
                    ' a movement later in the same minute still counts.
                    query &= " AND data_operazione<= #" & giorno_max.ToString("MM/dd/yyyy HH:mm") & "#"
                Else
                    query &= " WHERE data_operazione<= #" & giorno_max.ToString("MM/dd/yyyy HH:mm") & "#"
                End If
                clausola_where = True
            End If
            ' The grouping yields one row per article, cultivar, annata and description
            ' combination, and GIAC aggregates all of that group's movements that passed the
            ' filters.
            query &= " GROUP BY fk_articolo,articoli.fkcultivar,annata,articoli.descrizione,cultivar.descrizione_cultivar"
            Dim comando As New OleDbCommand(query, connessione)
            ' OleDb binds parameters by position, so @dsorsp has to be added before @annata to
            ' match their order in the SQL built above.
            If obj.descrizione_origine_specifica_sian <> "" Then
                function_dll.aggiungi_parametro(comando, "@dsorsp", OleDbType.VarChar, obj.descrizione_origine_specifica_sian)
            End If
            If obj.annata <> "" Then
                function_dll.aggiungi_parametro(comando, "@annata", OleDbType.VarChar, obj.annata)
            End If
            Dim lettore As OleDbDataReader = comando.ExecuteReader()
            ' The list is created only when the reader has rows, which is why the method returns
            ' Nothing, not an empty list, when nothing matches.
            If lettore.HasRows Then
                lista = New List(Of tabella_movimenti_magazzino)
                While lettore.Read()

                    Dim temporaneo As New tabella_movimenti_magazzino
                    With temporaneo
                        ' These fields are assigned without conversion calls, so the column values
                        ' must convert to the property types; a failed conversion lands in the
                        ' Catch and the method returns Nothing.
                        .fk_articolo = lettore("fk_articolo")
                        .descrizione_articolo = lettore("dsart").ToString
                        .annata = lettore("annata").ToString
                        .giacenza = lettore("giac")
                        .fk_cultivar = lettore("fkcult")
                        .descrizione_cultivar = lettore("dscult").ToString
                    End With
                    ' Groups whose balance is exactly zero are left out, while negative balances
                    ' are kept, so overdrawn articles stay visible.
                    If temporaneo.giacenza > 0 Or temporaneo.giacenza < 0 Then
                        lista.Add(temporaneo)
                    End If
                    temporaneo = Nothing
                End While
            End If
            lettore.Close()
            lettore = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            ' On any error the message is shown, the connection is released and lista is set to
            ' Nothing, discarding any rows already collected.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            lista = Nothing
        End Try
        ' A single exit point returns either the filled list, an empty list if every group
        ' balanced to zero, or Nothing.
        Return lista
    End Function
    ''' <summary>
    ''' Returns per-day totals for each article, cultivar and annata within dal and al, both
    ''' inclusive, using the same filters as giacenza_articoli_per_magazzino except fk_articolo,
    ''' molitura and data_giacenza. Each row holds that day's carico minus scarico, not a running
    ''' balance: a day with carico 50 and scarico 20 yields 30.
    ''' </summary>
    Public Function giacenza_articoli_per_giorno_per_magazzino(ByVal dal As Date, ByVal al As Date, ByVal obj As tabella_movimenti_magazzino) As List(Of tabella_movimenti_magazzino)
        query = ""
        Dim connessione As OleDbConnection
        Dim lista As List(Of tabella_movimenti_magazzino) = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try

            ' GIAC here is always carico minus scarico; the solo_carico, solo_scarico and molitura
            ' options of the other method have no effect.
            query = "SELECT dataop1,fk_articolo,articoli.fkcultivar AS fkcult,annata,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscult,SUM(carico)-SUM(scarico) AS GIAC FROM ( magazzino INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo) LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar"
            ' Only the date part of dal and al is written, month first, so the range covers whole
            ' days on the dataop1 column.
            query &= " WHERE dataop1 BETWEEN #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "#"
            ' Starts True because the date range has already opened the WHERE clause, so every
            ' later filter is joined with AND.
            Dim clausola_where As Boolean = True
            If obj.fk_magazzino > 0 Then
                If clausola_where = True Then
                    query &= " AND fk_magazzino=" & obj.fk_magazzino
                Else
                    query &= " WHERE fk_magazzino=" & obj.fk_magazzino
                End If
                clausola_where = True
            End If
            If obj.fk_registro > 0 Then
                If clausola_where = True Then
                    query &= " AND articoli.fkregistro=" & obj.fk_registro
                Else
                    query &= " WHERE articoli.fkregistro=" & obj.fk_registro
                End If
                clausola_where = True
            End If
            If obj.fk_categoria_sian > 0 Then
                If clausola_where = True Then
                    query &= " AND articoli.fk_idcatsian=" & obj.fk_categoria_sian
                Else
                    query &= " WHERE articoli.fk_idcatsian=" & obj.fk_categoria_sian
                End If
                clausola_where = True
            End If
            If obj.fk_origine_sian > 0 Then
                If clausola_where = True Then
                    query &= " AND articoli.fk_idorsian=" & obj.fk_origine_sian
                Else
                    query &= " WHERE articoli.fk_idorsian=" & obj.fk_origine_sian
                End If
                clausola_where = True
            End If
            If obj.descrizione_origine_specifica_sian <> "" Then
                If clausola_where = True Then
                    query &= " AND articoli.dsorsp=@dsorsp"
                Else
                    query &= " WHERE articoli.dsorsp=@dsorsp"
                End If
                clausola_where = True
            End If

            ' The same exact-match rule for the five article flags applies as in
            ' giacenza_articoli_per_magazzino.
            If obj.lavorazione = True Then
                If obj.estratto_freddo = True Then
                    If clausola_where = True Then
                        query &= " AND articoli.ef=true"
                    Else
                        query &= " WHERE articoli.ef=true"
                    End If
                    clausola_where = True
                Else
                    If clausola_where = True Then
                        query &= " AND articoli.ef=False"
                    Else
                        query &= " WHERE articoli.ef=False"
                    End If
                    clausola_where = True
                End If
                If obj.prima_spremitura = True Then
                    If clausola_where = True Then
                        query &= " AND articoli.psp=true"
                    Else
                        query &= " WHERE articoli.psp=true"
                    End If
                    clausola_where = True
                Else
                    If clausola_where = True Then
                        query &= " AND articoli.psp=False"
                    Else
                        query &= " WHERE articoli.psp=False"
                    End If
                    clausola_where = True
                End If
                If obj.biologico = True Then
                    If clausola_where = True Then
                        query &= " AND articoli.bio=true"
                    Else
                        query &= " WHERE articoli.bio=true"
                    End If
                    clausola_where = True
                Else
                    If clausola_where = True Then
                        query &= " AND articoli.bio=False"
                    Else
                        query &= " WHERE articoli.bio=False"
                    End If
                    clausola_where = True
                End If
                If obj.conto_terzi = True Then
                    If clausola_where = True Then
                        query &= " AND articoli.ct=true"
                    Else
                        query &= " WHERE articoli.ct=true"
                    End If
                    clausola_where = True
                Else
                    If clausola_where = True Then
                        query &= " AND articoli.ct=False"
                    Else
                        query &= " WHERE articoli.ct=False"
                    End If
                    clausola_where = True
                End If
                If obj.in_conversione = True Then
                    If clausola_where = True Then
                        query &= " AND articoli.incv=true"
                    Else
                        query &= " WHERE articoli.incv=true"
                    End If
                    clausola_where = True
                Else
                    If clausola_where = True Then
                        query &= " AND articoli.incv=False"
                    Else
                        query &= " WHERE articoli.incv=False"
                    End If
                    clausola_where = True
                End If
            End If

            If obj.fk_cultivar > 0 Then
                If clausola_where = True Then
                    query &= " AND articoli.fkcultivar=" & obj.fk_cultivar
                Else
                    query &= " WHERE articoli.fkcultivar=" & obj.fk_cultivar
                End If
                clausola_where = True
            End If
            If obj.annata <> "" Then
                If clausola_where = True Then
                    query &= " AND annata=@annata"
                Else
                    query &= " WHERE annata=@annata"
                End If
                clausola_where = True
            End If
            ' Adding dataop1 to the grouping splits each article's totals into one row per day.
            query &= " GROUP BY dataop1,fk_articolo,articoli.fkcultivar,annata,articoli.descrizione,cultivar.descrizione_cultivar"
            Dim comando As New OleDbCommand(query, connessione)
            If obj.descrizione_origine_specifica_sian <> "" Then
                function_dll.aggiungi_parametro(comando, "@dsorsp", OleDbType.VarChar, obj.descrizione_origine_specifica_sian)
            End If
            If obj.annata <> "" Then
                function_dll.aggiungi_parametro(comando, "@annata", OleDbType.VarChar, obj.annata)
            End If
            ' The parameters were added in the order their placeholders appear in the SQL, @dsorsp
            ' first and then @annata, as OleDb binding by position requires.
            Dim lettore As OleDbDataReader = comando.ExecuteReader()
            If lettore.HasRows Then
                lista = New List(Of tabella_movimenti_magazzino)
                While lettore.Read()

                    Dim temporaneo As New tabella_movimenti_magazzino
                    With temporaneo
                        ' The day comes from the grouped dataop1 column and is stored in
                        ' data_operazione, so callers read the day from that property.
                        .data_operazione = lettore("dataop1")
                        .fk_articolo = lettore("fk_articolo")
                        .descrizione_articolo = lettore("dsart").ToString
                        .annata = lettore("annata").ToString
                        .giacenza = lettore("giac")
                        .fk_cultivar = lettore("fkcult")
                        .descrizione_cultivar = lettore("dscult").ToString
                    End With
                    ' Days on which carico and scarico cancel out are dropped, so the result can
                    ' skip days within the range even when movements occurred.
                    If temporaneo.giacenza > 0 Or temporaneo.giacenza < 0 Then
                        lista.Add(temporaneo)
                    End If
                    temporaneo = Nothing
                End While
            End If
            lettore.Close()
            lettore = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            lista = Nothing
        End Try
        ' As in the other balance method, Nothing means either no rows or an error, and an empty
        ' list means every day's net total was zero.
        Return lista
    End Function

End Class
