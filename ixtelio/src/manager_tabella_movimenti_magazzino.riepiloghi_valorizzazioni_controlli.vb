' Builds stock summaries, valuations and balance checks over the magazzino movements table through
' OleDb. Each method composes SQL text in the shared query field, runs it and maps the grouped
' rows into tabella_movimenti_magazzino objects. The summary and valuation methods open and close
' their own connection from stringa_di_connesione. The check methods instead run on a connection
' and transaction supplied by the caller, so they see that transaction's uncommitted rows and
' leave commit or rollback to it. The two valuation methods first rewrite valoretotale on every
' row in the date range and then read it back, so they share that column.
Imports System.Data.OleDb

Partial Public Class manager_tabella_movimenti_magazzino


    ''' <summary>
    ''' Totals carico and scarico per packaging and anagrafica subject between dal and al, applying
    ''' each filter on obj only when its key is above 0. solo_carico and solo_scarico can both be
    ''' set, which keeps only rows where both quantities are positive. Returns one item per group,
    ''' an empty list when nothing matches, and Nothing when building, running or reading the query
    ''' fails.
    ''' </summary>
    Public Function riepilogo_imballi(dal As Date, al As Date, obj As tabella_movimenti_magazzino) As List(Of tabella_movimenti_magazzino)
        ' query is a class-level field that every method here assigns, so it is reset before each
        ' new statement is built.
        query = ""
        Dim connessione As OleDb.OleDbConnection
        Dim lista As List(Of tabella_movimenti_magazzino) = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()

        Try
            ' Both bounds are written as #-delimited literals in month/day/year order with hours
            ' and minutes only, and BETWEEN includes both ends. Because seconds are dropped, an
            ' upper bound of 18:00:45 becomes 18:00, and movements later in that minute fall
            ' outside the range.
            query = "SELECT fkimballo,imballi.descrizione_imballo AS artds,magazzino.fk_anagrafica,anagrafica.denominazione AS dnanag,SUM(carico) AS C,SUM(scarico) AS S FROM (magazzino  INNER JOIN imballi ON imballi.id_imballo=magazzino.fkimballo) INNER JOIN anagrafica ON anagrafica.id_anagrafica=magazzino.fk_anagrafica WHERE data_operazione BETWEEN  #" & dal.ToString("MM/dd/yyyy HH:mm") & "# AND #" & al.ToString("MM/dd/yyyy HH:mm") & "#"
            If obj.fk_magazzino > 0 Then
                query += " AND fk_magazzino=" & obj.fk_magazzino
            End If
            If obj.fk_anagrafica > 0 Then
                query += " AND fk_anagrafica=" & obj.fk_anagrafica
            End If
            If obj.fkimballo > 0 Then
                query += " AND fkimballo=" & obj.fkimballo
            End If
            If obj.solo_carico = True Then
                query += " AND carico >0"
            End If
            If obj.solo_scarico = True Then
                query += " AND scarico >0"
            End If

            ' Every non-aggregated selected column must be grouped, which yields one row per
            ' packaging and subject; HAVING then drops groups whose fkimballo is 0 or less.
            query += "  GROUP BY fkimballo,fk_anagrafica,imballi.descrizione_imballo,anagrafica.denominazione HAVING fkimballo>0"
            Dim comando As OleDbCommand = New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            Dim reader As OleDbDataReader
            Dim riga As tabella_movimenti_magazzino
            Dim lista_appoggio As List(Of tabella_movimenti_magazzino) = New List(Of tabella_movimenti_magazzino)

            reader = comando.ExecuteReader()

            ' The list was created before reading, so an empty result returns an empty list rather
            ' than Nothing, unlike giacenza_articoli_per_fondi and the valuation methods.
            If reader.HasRows Then
                While reader.Read = True
                    riga = New tabella_movimenti_magazzino

                    ' C and S are the SUM aliases from the SELECT; renaming an alias there
                    ' requires changing the lookup here.
                    riga.carico = reader("C")
                    riga.scarico = reader("S")
                    riga.fkimballo = reader("fkimballo")
                    riga.fk_anagrafica = reader("fk_anagrafica")
                    ' ToString turns a DBNull description into an empty string instead of failing
                    ' the assignment.
                    riga.descrizione_imballo = reader("artds").ToString
                    riga.denominazione_anagrafica = reader("dnanag").ToString

                    lista_appoggio.Add(riga)

                End While
            End If


            ' lista receives the list only after reading finishes, so a failure part-way through
            ' the loop still returns Nothing.
            reader.Close()
            reader = Nothing

            lista = lista_appoggio
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            ' The normal-path Close was skipped when an exception is raised, so the connection is
            ' closed here; any partial list is discarded.
            lista = Nothing
            connessione.Close()
            connessione = Nothing

        End Try
        Return lista
    End Function

    ''' <summary>
    ''' Sums loads and unloads per article and customer between dal and al, like riepilogo_imballi
    ''' does per packaging. A filter field of 0 or less is not applied. Returns an empty list when
    ''' nothing matches and Nothing on error.
    ''' </summary>
    Public Function riepilogo_articoli(dal As Date, al As Date, obj As tabella_movimenti_magazzino) As List(Of tabella_movimenti_magazzino)
        query = ""
        Dim connessione As OleDb.OleDbConnection
        Dim lista As List(Of tabella_movimenti_magazzino) = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()

        Try
            Dim comando As OleDbCommand = New OleDbCommand
            ' The LEFT JOIN keeps articles with no cultivar, and their dsclt then reads as an
            ' empty string. The INNER JOINs drop movements whose article or subject has no row in
            ' articoli or anagrafica.
            query = "SELECT magazzino.fk_articolo AS fkart,articoli.descrizione AS artds,cultivar.descrizione_cultivar AS dsclt,magazzino.fk_anagrafica AS fkanag,anagrafica.denominazione AS dnanag,SUM(carico) AS C,SUM(scarico) AS S FROM ((magazzino  INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo) LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar) INNER JOIN anagrafica ON anagrafica.id_anagrafica=magazzino.fk_anagrafica WHERE data_operazione BETWEEN @dal AND @al"
            ' OleDb binds parameters by position, not by name. Each aggiungi_parametro call must
            ' therefore come in the same order as its placeholder appears in the text, which is
            ' why every call directly follows its own query append.
            aggiungi_parametro(comando, "@dal", OleDbType.Date, dal)
            aggiungi_parametro(comando, "@al", OleDbType.Date, al)
            If obj.fk_magazzino > 0 Then
                query += " AND magazzino.fk_magazzino=@fk_magazzino"
                aggiungi_parametro(comando, "@fk_magazzino", OleDbType.Integer, obj.fk_magazzino)
            End If
            If obj.fk_anagrafica > 0 Then
                query += " AND magazzino.fk_anagrafica=@fk_anagrafica"
                aggiungi_parametro(comando, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
            End If
            If obj.fk_articolo > 0 Then
                query += " AND magazzino.fk_articolo=@fk_articolo"
                aggiungi_parametro(comando, "@fk_articolo", OleDbType.Integer, obj.fk_articolo)
            End If
            If obj.fk_registro > 0 Then
                query += " AND magazzino.fk_registro=@fk_registro"
                aggiungi_parametro(comando, "@fk_registro", OleDbType.Integer, obj.fk_registro)
            End If
            If obj.fkimballo > 0 Then
                query += " AND magazzino.fkimballo=@fkimballo"
                aggiungi_parametro(comando, "@fkimballo", OleDbType.Integer, obj.fkimballo)
            End If
            If obj.solo_carico = True Then
                query += " AND carico >0"
            End If
            If obj.solo_scarico = True Then
                query += " AND scarico >0"
            End If
            ' The table-qualified names in GROUP BY and HAVING match those in WHERE, so the
            ' grouping columns are unambiguous across the joined tables.
            query += "  GROUP BY magazzino.fk_articolo,magazzino.fk_anagrafica,articoli.descrizione,cultivar.descrizione_cultivar,anagrafica.denominazione HAVING magazzino.fk_articolo>0"
            comando.Connection = connessione
            comando.CommandText = query
            Dim reader As OleDbDataReader
            Dim riga As tabella_movimenti_magazzino
            Dim lista_appoggio As List(Of tabella_movimenti_magazzino) = New List(Of tabella_movimenti_magazzino)

            reader = comando.ExecuteReader()

            If reader.HasRows Then
                While reader.Read = True
                    riga = New tabella_movimenti_magazzino

                    ' Fields are filled from the aliases fkart, fkanag, artds, dsclt and dnanag;
                    ' these differ from the packaging summary's column names.
                    riga.carico = reader("C")
                    riga.scarico = reader("S")
                    riga.fk_articolo = reader("fkart")
                    riga.fk_anagrafica = reader("fkanag")
                    riga.descrizione_articolo = reader("artds").ToString
                    riga.descrizione_cultivar = reader("dsclt").ToString
                    riga.denominazione_anagrafica = reader("dnanag").ToString

                    lista_appoggio.Add(riga)

                End While
            End If

            reader.Close()
            reader = Nothing

            lista = lista_appoggio
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            lista = Nothing
            connessione.Close()
            connessione = Nothing

        End Try
        Return lista
    End Function

    ''' <summary>
    ''' For one article, returns the summed quantity per fondo, annata and subject and compares it
    ''' with a ceiling column of fondi chosen by riferimentoplafonfondi. A value of 1 reads
    ''' plafonacqua and sums scarico, 2 reads plafondop and sums carico, and 3 reads plafonbio and
    ''' sums scarico. No date filter is applied, so the whole movement history counts.
    ''' </summary>
    Public Function giacenza_articoli_per_fondi(obj As tabella_movimenti_magazzino, riferimentoplafonfondi As Integer) As List(Of tabella_movimenti_magazzino)
        query = ""
        Dim connessione As OleDb.OleDbConnection
        Dim lista As List(Of tabella_movimenti_magazzino) = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()

        Try

            ' The three branches differ only in the plafon column and in the quantity summed. Any
            ' other value leaves query empty, so ExecuteReader throws and the catch returns
            ' Nothing.
            If riferimentoplafonfondi = 1 Then
                query = "SELECT fkfd,fondi.descrizione_fondo AS dsfondo,fk_articolo,articoli.fkcultivar AS fkcult,annata,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscult,fondi.plafonacqua AS plafon,anagrafica.denominazione AS dnsg,fondi.particella AS partc"
                query = query & ",SUM(scarico) AS GIAC"
                query = query & " FROM ((( magazzino INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo)" &
                    " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar) INNER JOIN fondi ON fondi.id_terreno=magazzino.fkfd) INNER JOIN anagrafica ON anagrafica.id_anagrafica=magazzino.fk_anagrafica"
                query = query & " WHERE magazzino.fk_articolo=" & obj.fk_articolo
                query = query & " GROUP BY fkfd,fondi.descrizione_fondo,fk_articolo,articoli.fkcultivar,annata,articoli.descrizione,cultivar.descrizione_cultivar,fondi.plafonacqua,anagrafica.denominazione,fondi.particella"
            End If

            If riferimentoplafonfondi = 2 Then
                query = "SELECT fkfd,fondi.descrizione_fondo AS dsfondo,fk_articolo,articoli.fkcultivar AS fkcult,annata,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscult,fondi.plafondop AS plafon,anagrafica.denominazione AS dnsg,fondi.particella AS partc"
                query = query & ",SUM(carico) AS GIAC"
                query = query & " FROM ((( magazzino INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo)" &
                    " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar) INNER JOIN fondi ON fondi.id_terreno=magazzino.fkfd) INNER JOIN anagrafica ON anagrafica.id_anagrafica=magazzino.fk_anagrafica"
                query = query & " WHERE magazzino.fk_articolo=" & obj.fk_articolo
                query = query & " GROUP BY fkfd,fondi.descrizione_fondo,fk_articolo,articoli.fkcultivar,annata,articoli.descrizione,cultivar.descrizione_cultivar,fondi.plafondop,anagrafica.denominazione,fondi.particella"
            End If

            If riferimentoplafonfondi = 3 Then
                query = "SELECT fkfd,fondi.descrizione_fondo AS dsfondo,fk_articolo,articoli.fkcultivar AS fkcult,annata,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscult,fondi.plafonbio AS plafon,anagrafica.denominazione AS dnsg,fondi.particella AS partc"
                query = query & ",SUM(scarico) AS GIAC"
                query = query & " FROM ((( magazzino INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo)" &
                    " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar) INNER JOIN fondi ON fondi.id_terreno=magazzino.fkfd) INNER JOIN anagrafica ON anagrafica.id_anagrafica=magazzino.fk_anagrafica"
                query = query & " WHERE magazzino.fk_articolo=" & obj.fk_articolo
                query = query & " GROUP BY fkfd,fondi.descrizione_fondo,fk_articolo,articoli.fkcultivar,annata,articoli.descrizione,cultivar.descrizione_cultivar,fondi.plafonbio,anagrafica.denominazione,fondi.particella"
            End If


            Dim comando As OleDbCommand = New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            Dim reader As OleDbDataReader
            Dim riga As tabella_movimenti_magazzino
            Dim lista_appoggio As List(Of tabella_movimenti_magazzino)


            reader = comando.ExecuteReader()

            ' The list is created only when rows exist. No rows therefore gives Nothing, while
            ' rows whose quantities all total 0 give an empty list.
            If reader.HasRows Then
                lista_appoggio = New List(Of tabella_movimenti_magazzino)
                While reader.Read = True
                    riga = New tabella_movimenti_magazzino
                    With riga
                        .fk_articolo = reader("fk_articolo")
                        .descrizione_articolo = reader("dsart").ToString
                        .annata = reader("annata").ToString
                        ' The key giac matches the GIAC alias because the reader falls back to a
                        ' case-insensitive name lookup.
                        .giacenza = reader("giac")
                        .fk_cultivar = reader("fkcult")
                        .descrizione_cultivar = reader("dscult").ToString

                        ' The cultivar is appended to the article text, so article X with cultivar
                        ' Y becomes "X - Y"; an article without cultivar keeps its plain
                        ' description.
                        If .descrizione_cultivar <> "" Then
                            .descrizione_articolo = .descrizione_articolo & " - " & .descrizione_cultivar
                        End If

                        .descrizione_fondo = reader("dsfondo").ToString
                        .particella = reader("partc").ToString

                        ' A non-empty particella adds a second line to descrizione_fondo, so
                        ' anything displaying it must allow multi-line text.
                        If .particella <> "" Then
                            .descrizione_fondo = .descrizione_fondo & vbNewLine & "Foglio/Particella: " & .particella
                        End If

                        .denominazione_anagrafica = reader("dnsg").ToString

                        ' A null or non-numeric ceiling counts as 0, which makes giacenza_dopo the
                        ' negated quantity.
                        If IsNumeric(reader("plafon")) = True Then
                            .plafon_fondo = reader("plafon")
                        Else
                            .plafon_fondo = 0
                        End If
                        ' giacenza_dopo is the ceiling left after the summed quantity. A plafon of
                        ' 100 with GIAC 30 gives 70, and GIAC 130 gives -30.
                        .giacenza_dopo = .plafon_fondo - .giacenza
                    End With
                    ' Groups whose summed quantity is exactly 0 are left out; both positive and
                    ' negative totals are kept.
                    If riga.giacenza > 0 Or riga.giacenza < 0 Then
                        lista_appoggio.Add(riga)
                    End If
                    riga = Nothing
                End While
                lista = lista_appoggio
            End If


            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            ' The error is shown in a modal message box before Nothing is returned, so the call
            ' waits for the user to dismiss it.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            lista = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        End Try
        Return lista
    End Function

    ''' <summary>
    ''' Values goods loaded between dal and al, grouped per article with its cultivar or, when
    ''' percategoria is True, per categorie_sian description. Each group returns its quantity, total
    ''' value and average price. Only movements whose nomeclatore_sian row has generaacquisto true
    ''' are counted.
    ''' </summary>
    Public Function valorizza_magazzino_carico(dal As Date, al As Date, percategoria As Boolean) As List(Of tabella_movimenti_magazzino)
        query = ""
        Dim connessione As OleDb.OleDbConnection
        Dim lista As List(Of tabella_movimenti_magazzino) = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()

        Try
            ' The UPDATE stores carico times prezzo_netto in valoretotale for every movement in
            ' the range, not only the purchase ones. The write persists after the method returns,
            ' and valorizza_magazzino_scarico overwrites the same rows, so the column holds
            ' whichever valuation ran last.
            query = "UPDATE magazzino SET valoretotale=carico * prezzo_netto WHERE data_operazione BETWEEN  #" & dal.ToString("MM/dd/yyyy") & " # AND #" & al.ToString("MM/dd/yyyy") & "#"
            Dim comando_agg As OleDbCommand = New OleDbCommand
            comando_agg.Connection = connessione
            comando_agg.CommandText = query
            comando_agg.ExecuteNonQuery()
            comando_agg = Nothing

            ' This per-article text is always built and then replaced entirely when percategoria
            ' is True, so only one of the two queries ever runs.
            query = "SELECT fk_articolo,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscult"
            query = query & ",SUM(carico) AS GIAC,SUM(valoretotale) AS totimponibile"
            query = query & " FROM (( magazzino INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo)" &
                " LEFT JOIN cultivar ON cultivar.id_cultivar=articoli.fkcultivar) INNER JOIN nomeclatore_sian ON nomeclatore_sian.id_nomeclatore=magazzino.fk_nomeclatore"
            query = query & " WHERE data_operazione BETWEEN  #" & dal.ToString("MM/dd/yyyy") & " # AND #" & al.ToString("MM/dd/yyyy") & "# AND nomeclatore_sian.generaacquisto=true"
            ' HAVING drops groups whose values sum to 0 or less, and also groups where every
            ' prezzo_netto is null, because their SUM is then null.
            query = query & " GROUP BY fk_articolo,articoli.descrizione,cultivar.descrizione_cultivar HAVING SUM(valoretotale) >0"
            If percategoria = True Then
                query = "SELECT categorie_sian.descrizione AS dsart"
                query = query & ",SUM(carico) AS GIAC,SUM(valoretotale) AS totimponibile"
                ' Category mode uses an INNER JOIN on categorie_sian. Articles without a category
                ' are therefore excluded here, although they appear in per-article mode.
                query = query & " FROM (( magazzino INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo)" &
                    " INNER JOIN categorie_sian ON articoli.fk_idcatsian=categorie_sian.id) INNER JOIN nomeclatore_sian ON nomeclatore_sian.id_nomeclatore=magazzino.fk_nomeclatore"
                query = query & " WHERE data_operazione BETWEEN  #" & dal.ToString("MM/dd/yyyy") & " # AND #" & al.ToString("MM/dd/yyyy") & "# AND nomeclatore_sian.generaacquisto=true"
                query = query & " GROUP BY categorie_sian.descrizione HAVING SUM(valoretotale) >0"
            End If

            Dim comando As OleDbCommand = New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            Dim reader As OleDbDataReader
            Dim riga As tabella_movimenti_magazzino
            Dim lista_appoggio As List(Of tabella_movimenti_magazzino)


            reader = comando.ExecuteReader()

            ' No rows returns Nothing rather than an empty list.
            If reader.HasRows Then
                lista_appoggio = New List(Of tabella_movimenti_magazzino)
                While reader.Read = True
                    riga = New tabella_movimenti_magazzino
                    With riga
                        .descrizione_articolo = reader("dsart").ToString
                        .giacenza = reader("giac")
                        ' dscult exists only in the per-article SELECT, so it is read only when
                        ' percategoria is False.
                        If percategoria = False Then
                            .descrizione_cultivar = reader("dscult").ToString
                            If .descrizione_cultivar <> "" Then
                                .descrizione_articolo = .descrizione_articolo & " - " & .descrizione_cultivar
                            End If
                        End If

                        .giacenza = reader("GIAC")
                        .totale_euro = reader("totimponibile")
                        ' The average price is total value divided by quantity, so a totimponibile
                        ' of 250 on a GIAC of 100 gives 2.5 per unit.
                        .prezzo_medio = .totale_euro / .giacenza

                    End With
                    lista_appoggio.Add(riga)
                    riga = Nothing
                End While
                lista = lista_appoggio
            End If


            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            lista = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        End Try
        Return lista
    End Function

    ''' <summary>
    ''' Mirrors valorizza_magazzino_carico for unloads. scarico replaces carico both in the UPDATE
    ''' and in GIAC, and the nomeclatore_sian filter is generavendita instead of generaacquisto.
    ''' </summary>
    Public Function valorizza_magazzino_scarico(dal As Date, al As Date, percategoria As Boolean) As List(Of tabella_movimenti_magazzino)
        query = ""
        Dim connessione As OleDb.OleDbConnection
        Dim lista As List(Of tabella_movimenti_magazzino) = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()

        Try
            ' This rewrite replaces the values stored by valorizza_magazzino_carico for the same
            ' range. valoretotale then holds unload values until the load valuation runs again.
            query = "UPDATE magazzino SET valoretotale=scarico * prezzo_netto WHERE data_operazione BETWEEN  #" & dal.ToString("MM/dd/yyyy") & " # AND #" & al.ToString("MM/dd/yyyy") & "#"
            Dim comando_agg As OleDbCommand = New OleDbCommand
            comando_agg.Connection = connessione
            comando_agg.CommandText = query
            comando_agg.ExecuteNonQuery()
            comando_agg = Nothing

            query = "SELECT fk_articolo,articoli.descrizione AS dsart,cultivar.descrizione_cultivar AS dscult"
            query = query & ",SUM(scarico) AS GIAC,SUM(valoretotale) AS totimponibile"
            query = query & " FROM (( magazzino INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo)" &
                " LEFT JOIN cultivar ON cultivar.id_cultivar=articoli.fkcultivar) INNER JOIN nomeclatore_sian ON nomeclatore_sian.id_nomeclatore=magazzino.fk_nomeclatore"
            query = query & " WHERE data_operazione BETWEEN  #" & dal.ToString("MM/dd/yyyy") & " # AND #" & al.ToString("MM/dd/yyyy") & "# AND nomeclatore_sian.generavendita=true"
            query = query & " GROUP BY fk_articolo,articoli.descrizione,cultivar.descrizione_cultivar HAVING SUM(valoretotale) >0"
            ' When percategoria is True, the per-article text above is discarded and this category
            ' query runs instead; articles without a categorie_sian row drop out.
            If percategoria = True Then
                query = "SELECT categorie_sian.descrizione AS dsart"
                query = query & ",SUM(scarico) AS GIAC,SUM(valoretotale) AS totimponibile"
                query = query & " FROM (( magazzino INNER JOIN articoli ON articoli.id_prodotto=magazzino.fk_articolo)" &
                    " INNER JOIN categorie_sian ON articoli.fk_idcatsian=categorie_sian.id) INNER JOIN nomeclatore_sian ON nomeclatore_sian.id_nomeclatore=magazzino.fk_nomeclatore"
                query = query & " WHERE data_operazione BETWEEN  #" & dal.ToString("MM/dd/yyyy") & " # AND #" & al.ToString("MM/dd/yyyy") & "# AND nomeclatore_sian.generavendita=true"
                query = query & " GROUP BY categorie_sian.descrizione HAVING SUM(valoretotale) >0"
            End If

            Dim comando As OleDbCommand = New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            Dim reader As OleDbDataReader
            Dim riga As tabella_movimenti_magazzino
            Dim lista_appoggio As List(Of tabella_movimenti_magazzino)


            reader = comando.ExecuteReader()

            If reader.HasRows Then
                lista_appoggio = New List(Of tabella_movimenti_magazzino)
                While reader.Read = True
                    riga = New tabella_movimenti_magazzino
                    With riga
                        .descrizione_articolo = reader("dsart").ToString
                        .giacenza = reader("giac")
                        If percategoria = False Then
                            .descrizione_cultivar = reader("dscult").ToString
                            If .descrizione_cultivar <> "" Then
                                .descrizione_articolo = .descrizione_articolo & " - " & .descrizione_cultivar
                            End If
                        End If

                        .giacenza = reader("GIAC")
                        .totale_euro = reader("totimponibile")
                        ' This uses the same derivation as for loads, so a totimponibile of 90 on
                        ' a GIAC of 30 gives 3.
                        .prezzo_medio = .totale_euro / .giacenza

                    End With
                    lista_appoggio.Add(riga)
                    riga = Nothing
                End While
                lista = lista_appoggio
            End If


            reader.Close()
            reader = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            lista = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        End Try
        Return lista
    End Function
    ''' <summary>
    ''' Returns True when some fk_magazzino holds more scarico than carico for obj's article and
    ''' annata, or when the check itself fails. Returns False otherwise, including when the check
    ''' does not apply. Because it runs on the caller's connection and transaction, it sees
    ''' movements written but not yet committed there.
    ''' </summary>
    Public Function controllo_giacenza_negativa1_articoli(c As OleDbConnection, t As OleDbTransaction, obj As tabella_movimenti_magazzino) As Boolean
        query = ""
        Dim conta As Integer
        Dim ritorno As Boolean = False
        Try
            'adesso controllo i record non lotto/recipiente
            If obj.fk_lotto_confezionato = 0 And obj.fk_recipiente = 0 And obj.fk_articolo > 0 Then
                ' The query scans every movement of that article and annata, not just obj's
                ' magazzino, grouping per fk_magazzino. A group with carico 10 and scarico 12
                ' gives -2, which HAVING keeps, so HasRows becomes True.
                query = "SELECT fk_articolo,annata,fk_magazzino,SUM(carico)-SUM(scarico) AS GIAC FROM magazzino WHERE fk_articolo=" & obj.fk_articolo & " and annata=?"
                query = query & " GROUP BY fk_articolo,annata,fk_magazzino"
                query = query & " HAVING SUM(carico)-SUM(scarico) <0"


                Dim comando As OleDbCommand = New OleDbCommand
                comando.Connection = c
                comando.Transaction = t
                comando.CommandText = query
                ' annata goes through the positional ? placeholder, and a Nothing annata is sent
                ' as an empty string. Rows whose annata is null never equal that value, so they
                ' are never matched.
                comando.Parameters.AddWithValue("?", If(obj.annata, ""))
                Dim reader As OleDbDataReader
                Dim riga As tabella_movimenti_magazzino


                reader = comando.ExecuteReader()

                ' Only the presence of a negative group matters; no column values are read.
                If reader.HasRows Then
                    ritorno = True
                End If


                reader.Close()
                reader = Nothing
                comando.Dispose()
                comando = Nothing
            End If


        Catch ex As Exception
            ' Errors are reported to the user and then count as a negative balance, so a failed
            ' check never yields False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            ritorno = True
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' Returns True when the lot in obj.fk_lotto_confezionato has a negative balance summed over
    ''' all its movements, whatever article or annata they carry. It also returns True when the
    ''' check fails. With no lot the result is False. It uses the caller's connection and
    ''' transaction.
    ''' </summary>
    Public Function controllo_giacenza_negativa1_lotti(c As OleDbConnection, t As OleDbTransaction, obj As tabella_movimenti_magazzino) As Boolean
        query = ""
        Dim conta As Integer
        Dim ritorno As Boolean = False
        Try

            If obj.fk_lotto_confezionato > 0 Then
                ' A lot with carico 50 and scarico 60 across any of its articles gives -10. That
                ' single group survives HAVING, so the result is True.
                query = "SELECT fk_lotto_confezionato,SUM(carico)-SUM(scarico) AS GIAC FROM magazzino WHERE fk_lotto_confezionato=" & obj.fk_lotto_confezionato
                query = query & " GROUP BY fk_lotto_confezionato"
                query = query & " HAVING SUM(carico)-SUM(scarico) <0"


                Dim comando As OleDbCommand = New OleDbCommand
                comando.Connection = c
                comando.Transaction = t
                comando.CommandText = query
                Dim reader As OleDbDataReader
                Dim riga As tabella_movimenti_magazzino


                reader = comando.ExecuteReader()

                If reader.HasRows Then
                    ritorno = True
                End If


                reader.Close()
                reader = Nothing
                comando.Dispose()
                comando = Nothing
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ritorno = True
        End Try
        Return ritorno
    End Function


    ''' <summary>
    ''' Returns True when the lot in obj holds a non-zero balance for more than one article and
    ''' annata pair, or when the check fails. Unlike the negative-balance checks, obj comes first in
    ''' the parameter list, then the connection and transaction.
    ''' </summary>
    Public Function controllo_doppia_giacenza1_lotti(obj As tabella_movimenti_magazzino, c As OleDbConnection, t As OleDbTransaction) As Boolean
        query = ""
        Dim conta As Single
        Dim ritorno As Boolean = False
        Try

            If obj.fk_lotto_confezionato > 0 Then
                query = "SELECT fk_articolo,annata,SUM(carico)-SUM(scarico) AS GIAC FROM magazzino WHERE fk_lotto_confezionato=" & obj.fk_lotto_confezionato
                query = query & " GROUP BY fk_articolo,annata HAVING SUM(carico)-SUM(scarico) >0 OR SUM(carico)-SUM(scarico) <0"


                'controllo mantis 6227
                'la query estrae tutti gli articoli/annata che hanno una giacenza POSITIVA oppure NEGATIVA
                'se ho un solo articolo/annata in giacenza ovviamente vuol dire che oltre a quello non ho alcun'articolo/annata con giacenza nel lotto
                'quindi allora ok
                Dim comando As OleDbCommand = New OleDbCommand
                comando.Connection = c
                comando.Transaction = t
                comando.CommandText = query
                Dim reader As OleDbDataReader
                Dim riga As tabella_movimenti_magazzino


                reader = comando.ExecuteReader()

                If reader.HasRows Then
                    While reader.Read = True
                        conta += 1
                    End While
                    ' Suppose the lot holds article A at 5 and article B at 3 in the same annata:
                    ' two rows are counted and the result is True. If instead B is at 0, it is
                    ' excluded by HAVING, one row remains and the result is False.
                    If conta > 1 Then
                        ritorno = True
                    End If
                End If


                reader.Close()
                reader = Nothing
                comando.Dispose()
                comando = Nothing
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            ritorno = True
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' Applies the same rule as controllo_doppia_giacenza1_lotti to obj.fk_recipiente. Its HAVING
    ''' with &lt;&gt;0 keeps the same groups as the lot version's &gt;0 OR &lt;0.
    ''' </summary>
    Public Function controllo_doppia_giacenza1_recipienti(obj As tabella_movimenti_magazzino, c As OleDbConnection, t As OleDbTransaction) As Boolean
        query = ""
        Dim conta As Single
        Dim ritorno As Boolean = False
        Try

            If obj.fk_recipiente > 0 Then
                query = "SELECT fk_articolo,annata,SUM(carico)-SUM(scarico) AS GIAC FROM magazzino WHERE fk_recipiente=" & obj.fk_recipiente
                query = query & " GROUP BY fk_articolo,annata HAVING SUM(carico)-SUM(scarico) <>0"


                'controllo mantis 6227
                'la query estrae tutti gli articoli/annata che hanno una giacenza POSITIVA oppure NEGATIVA
                'se ho un solo articolo/annata in giacenza ovviamente vuol dire che oltre a quello non ho alcun'articolo/annata con giacenza nel recipiente
                'quindi allora ok
                Dim comando As OleDbCommand = New OleDbCommand
                comando.Connection = c
                comando.Transaction = t
                comando.CommandText = query
                Dim reader As OleDbDataReader
                Dim riga As tabella_movimenti_magazzino


                reader = comando.ExecuteReader()

                If reader.HasRows Then
                    While reader.Read = True
                        conta += 1
                    End While
                    ' A recipiente holding article A of one annata at 10 and article A of another
                    ' annata at -2 counts as two rows, so the result is True.
                    If conta > 1 Then
                        ritorno = True
                    End If
                End If


                reader.Close()
                reader = Nothing
                comando.Dispose()
                comando = Nothing
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            ritorno = True
        End Try
        Return ritorno
    End Function
End Class
