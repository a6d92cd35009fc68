' Runs one filtered SELECT over the magazzino movement table, LEFT JOINed to many lookup tables,
' and returns each matching movement as a tabella_movimenti_magazzino with its display texts
' already assembled. Before the query it writes 0 into NULL tracking and package columns with two
' UPDATE statements on the same connection, so the later "= 0" tests also match those rows. The
' WHERE and ORDER BY clauses come from the fields of the obj search object. Some values are
' concatenated as literals and others are added as positional OleDb parameters through
' aggiungi_parametro. While the rows are read in order, state carries from one row to the next: a
' per-day progressive of SIAN operations, a running stock seeded once by
' giacenza_prima_recipiente, and a running euro total. Any exception inside the main block shows a
' message box and makes the function return Nothing.
Imports System.Data.OleDb
Partial Public Class manager_tabella_movimenti_magazzino

    ''' <summary>
    '''  Recupera la lista dei movimenti del magazzino per una singola molitura come riepilogo 
    ''' </summary>
    ''' <param name="dal">Data Dal</param>
    ''' <param name="al">Data Al</param>
    ''' <param name="obj">Oggetto libellula che imposta i parametri di ricerca</param>
    ''' <param name="stato_ricerca">Stato della ricerca da stampare dal report function di libellula</param>
    ''' <param name="sian">Solo se Esportato al sian la True Altrimenti False</param>
    Public Function elenco_record_riepilogo_moliture(ByVal dal As Date, ByVal al As Date, ByVal obj As tabella_movimenti_magazzino, ByVal stato_ricerca As stato, ByVal sian As Boolean) As List(Of tabella_movimenti_magazzino)
        ' query is a class member, not a local. It is cleared here and rebuilt below, so after a
        ' successful call it still holds the full SQL that was executed. After a failure it holds
        ' whatever text had been built before the error.
        query = ""
        Dim connessione As OleDb.OleDbConnection
        Dim Reader As OleDbDataReader
        ' elenco stays Nothing until the SELECT has run, and the return value is only set after
        ' the loop. A failure part-way through therefore never hands back a partial list, because
        ' the Catch returns Nothing instead.
        Dim elenco As List(Of tabella_movimenti_magazzino) = Nothing
        connessione = New OleDb.OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        ' The connection is opened before the Try, so a failure to open reaches the caller as an
        ' exception and not as the message box below. Every command in this method reuses this one
        ' open connection, including the stock lookups passed to giacenza_prima_recipiente.
        connessione.Open()
        ' cmdv and cmd1 run only the two normalising UPDATE statements and are released right
        ' after. cmd runs the SELECT and is also the command that aggiungi_parametro fills with
        ' parameters.
        Dim cmd, cmdv, cmd1 As OleDbCommand
        Dim de As String

        ' Running sum of totale_euro over every row with a positive net price, taken in query
        ' order. Each such row adds the sum so far to its saldo_euro, so the ORDER BY chosen below
        ' changes these values.
        Dim totale_euro_scarico As Double
        ' Stock after the last row that took part in a stock calculation. It becomes
        ' giacenza_prima of the next such row, so only the first row needs a database lookup.
        Dim giacenza_prima1 As Double
        Dim index As Integer
        ' Alternates between 1 and 0 across consecutive rows that point to a previous operation,
        ' and drops back to 0 on any other row. The SIAN day counter reads it so that linked rows
        ' are counted in pairs.
        Dim numero_giorno As Integer
        ' Day of the last row counted as a SIAN operation. It starts at the default Date value
        ' until the first SIAN row sets it.
        Dim giorno_temp As Date
        Dim operazione_precedente As Integer
        Dim contatore_ripetizione As Integer
        ' Progressive number of SIAN operations within the current day, written to each SIAN row.
        ' It restarts at 1 on the first handled row and whenever the day changes.
        Dim numero_operazioni_sian As Integer
        Try
            ' Permanently writes 0 into every NULL fktracciaimb of the whole table, not only into
            ' the rows selected later. Without it, the date-range mode below, which appends
            ' "fktracciaimb=0", would leave out rows whose column is NULL, since NULL never
            ' compares equal to 0.
            Dim strsql As String = "UPDATE magazzino SET fktracciaimb=0 WHERE ([fktracciaimb] Is  Null)"
            cmdv = New OleDb.OleDbCommand(strsql, connessione)
            cmdv.ExecuteNonQuery()
            cmdv = Nothing

            ' Only rows where both caricoimb and scaricoimb are NULL get zeros. A row with just
            ' one of them NULL keeps that NULL, and the loop then reads it as 0 through its
            ' IsNumeric checks.
            Dim strsql1 As String = "UPDATE magazzino SET caricoimb=0,scaricoimb=0 WHERE ([caricoimb] Is  Null) AND ([scaricoimb] Is  Null)"
            cmd1 = New OleDb.OleDbCommand(strsql1, connessione)
            cmd1.ExecuteNonQuery()
            cmd1 = Nothing
            ' Every join is a LEFT JOIN nested in its own pair of parentheses, so a movement row
            ' is returned even when its article, anagrafica, container, lot or nomenclature is
            ' missing. The missing columns come back as DBNull, and the loop turns them into empty
            ' strings with ToString. Tables joined more than once get aliases: rec1, rec2, rec3
            ' and rec5 serve fk_recipiente, fk_recdest and fkrecmol. L1 and L2 are the two lots,
            ' and anlt, fnlt, anlt1 and fnlt1 reach supplier and field data through those lots.
            query = "SELECT magazzino.id_magazzino AS idmag,magazzino.fk_anagrafica AS fkanag,anag1.denominazione AS dnanag,anag1.codice AS cdanag,anag1.indirizzo AS indirizzo,anag1.citta AS cit,anag1.partita_iva AS piva,anag1.codice_fiscale AS cf,magazzino.fk_articolo AS fkart,art1.codice AS cdart,barcode1 AS barcd,cultivar.descrizione_cultivar AS dsclt,art1.descrizione AS dsart,art1.artsian AS asian,um,magazzino.carico AS car,magazzino.scarico AS scar,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,magazzino.anno AS an,data_operazione,magazzino.fk_listino AS fklst,listino_vendite.descrizione_listino AS ds_lst,magazzino.annotazione AS annt,annata,fk_nomeclatore,nomeclatore_sian.descrizione_mov AS dsnomc,nomeclatore_sian.codsian AS cdsian,nop,data,ndoc,rec1.codice AS cdrec,rec2.codice AS cdrecds,fk_recipiente,fk_lotto_confezionato,fk_registro,L1.codice_lotto AS cdltconf,L2.codice_lotto AS cdltconfds,fk_lotto_confezionamento_dest,nopsian,fktipodoc,esportasian,tipi_documenti.descrizione_documento AS dstpdoc,id_operazione_precedente,mag2.descrizione_magazzino AS dsmagdst,denominazione_committente,ivato,pagato,fatturato,fkfd,f1.descrizione_fondo AS fd,f1.particella AS prt,molite,fkimballo,imballi.descrizione_imballo AS dsimb,collic,collis,pdne,collitot,poszn,targa,mag3.idsian AS cdmgsian,qtamol,qtadamol,contatorebilancia,qtaolio,qtasansa,qtaacqua,fklinea,dataraccolta,magazzino.fk_articolo AS fka,datamol,linea_lavorazione.descrizione_linea AS dslinea,fkfondipendenti,fkrgfdpend,idop_causale,bilancia,contatorebilancia,resa_olio_1,resa_acqua_1,resa_sansa_1,rec3.codice AS cdrecds1,idop_causale,rifcodmol,emricv,autofattura1,fattura1,vendittracc,esportasian,anlt.denominazione AS dsfornlt,fnlt.descrizione_fondo AS dsfndlt,fnlt.particella AS prtfndlt,anlt1.denominazione AS dsfornlt1,fnlt1.descrizione_fondo AS dsfndlt1,fnlt1.particella AS prtfndlt1,cultivar2.descrizione_cultivar AS dsclt2,art2.descrizione AS dsart2,rec5.codice AS cdrecmol,rifcodmol,colore,taglia,confezionato,caricoimb,scaricoimb,confezionato,ivato,anagtrsp.denominazione AS dntrasp,sottoimballo.descrizione_sottoim AS dssottim,fkartmol,lottorecipiente,qtavendita FROM (((((((((((((((((((((((( magazzino  LEFT JOIN listino_vendite ON magazzino.fk_listino=listino_vendite.id_listino) LEFT JOIN nomeclatore_sian ON magazzino.fk_nomeclatore=nomeclatore_sian.id_nomeclatore) LEFT JOIN recipienti AS rec1 ON magazzino.fk_recipiente=rec1.idrecipiente) LEFT JOIN recipienti AS rec2 ON magazzino.fk_recdest=rec2.idrecipiente) LEFT JOIN lotti AS L1 ON magazzino.fk_lotto_confezionato=L1.idlotto) LEFT JOIN lotti AS L2 ON magazzino.fk_lotto_confezionamento_dest=L2.idlotto) LEFT JOIN tipi_documenti  ON magazzino.fktipodoc=tipi_documenti.id_tipodoc) LEFT JOIN magazzini AS mag2 ON magazzino.fk_magdest=mag2.id_magazzino) LEFT JOIN anagrafica AS anag1 ON magazzino.fk_anagrafica=anag1.id_anagrafica) LEFT JOIN articoli AS art1 ON magazzino.fk_articolo=art1.id_prodotto) LEFT JOIN cultivar  ON art1.fkcultivar=cultivar.id_cultivar) LEFT JOIN fondi AS f1 ON magazzino.fkfd=f1.id_terreno) LEFT JOIN imballi  ON magazzino.fkimballo=imballi.id_imballo) LEFT JOIN magazzini AS mag3 ON magazzino.fk_magdest=mag3.id_magazzino) LEFT JOIN linea_lavorazione ON magazzino.fklinea=linea_lavorazione.id_linea) LEFT JOIN recipienti AS rec3 ON magazzino.fkrecmol=rec3.idrecipiente) LEFT JOIN anagrafica AS anlt ON anlt.id_anagrafica=L1.fk_anagrafica) LEFT JOIN fondi AS fnlt ON fnlt.id_terreno=L1.fkfondo_1) LEFT JOIN anagrafica AS anlt1 ON anlt1.id_anagrafica=L2.fk_anagrafica) LEFT JOIN fondi AS fnlt1 ON fnlt1.id_terreno=L2.fkfondo_1) LEFT JOIN articoli AS art2 ON magazzino.fkartmol=art2.id_prodotto) LEFT JOIN cultivar AS cultivar2 ON art2.fkcultivar=cultivar2.id_cultivar) LEFT JOIN recipienti AS rec5 ON magazzino.fkrecmol=rec5.idrecipiente) LEFT JOIN anagrafica AS anagtrsp ON magazzino.fktrasp11=anagtrsp.id_anagrafica) LEFT JOIN sottoimballo ON magazzino.fksottoimballom=sottoimballo.id_sottoimballo"

            ' Two selection modes. With fktracciaimballi 0, rows are picked by date range and must
            ' have fktracciaimb 0. With a nonzero value, rows are picked by that fktracciaimb and
            ' by year, and dal and al are ignored.
            If obj.fktracciaimballi = 0 Then
                If obj.solo_moliture = True Then
                    ' solo_moliture switches the range column from data_operazione to datamol.
                    ' Both bounds are written as month-first date-time literals between # signs,
                    ' and BETWEEN includes both ends.
                    query = query & " WHERE datamol BETWEEN  #" & dal.ToString("MM/dd/yyyy HH:mm") & " # AND #" & al.ToString("MM/dd/yyyy HH:mm") & "#"
                    ' This fkrecmol test is added only in the solo_moliture branch. The container
                    ' check further down can append the same condition again, which leaves the
                    ' result unchanged.
                    If obj.fkrecipiente_per_molitura > 0 Then
                        query = query & " AND fkrecmol=" & obj.fkrecipiente_per_molitura
                    End If
                Else
                    query = query & " WHERE data_operazione BETWEEN  #" & dal.ToString("MM/dd/yyyy HH:mm") & " # AND #" & al.ToString("MM/dd/yyyy HH:mm") & "#"
                End If
                ' Rows with a nonzero fktracciaimb can be reached only through the other mode, by
                ' naming that value in fktracciaimballi.
                query = query & " AND fktracciaimb=0"
            Else
                ' obj.anno is concatenated as a literal and compared with magazzino.anno, so an
                ' obj.anno of 0 matches only rows stored with year 0.
                query = query & " WHERE fktracciaimb=" & obj.fktracciaimballi & " AND magazzino.anno=" & obj.anno
            End If
            ' The command is created before the remaining filters because aggiungi_parametro
            ' attaches each parameter to it at the moment its placeholder is appended. OleDb binds
            ' these parameters by position, not by name. The order of those calls must therefore
            ' match the order of the @ placeholders in the finished text, and moving one
            ' parameterised filter past another would swap their values.
            cmd = New OleDb.OleDbCommand
            cmd.Connection = connessione
            ' sian keeps only rows whose nomenclature has a non-empty codsian and whose article
            ' has artsian set. These columns come from LEFT JOINs, so rows with no nomenclature or
            ' no article are dropped here as well, because NULL fails both tests.
            If sian Then
                query = query & " AND nomeclatore_sian.codsian <>'' AND art1.artsian=true"
            End If
            ' From here on, each numeric key filters only when it is positive, so 0 means no
            ' restriction. fk_tipodocumento and fk_nomeclatore are the exceptions: they also
            ' filter on negative values.
            If obj.fk_trasportatore > 0 Then
                query = query & " AND fktrasp11=" & obj.fk_trasportatore
            End If
            If obj.fkfondo > 0 Then
                query = query & " AND fkfd=" & obj.fkfondo
            End If
            If obj.fk_sottoimballo > 0 Then
                query = query & " AND fksottoimballom=" & obj.fk_sottoimballo
            End If
            ' If both solo_esportati_al_sian and solo_da_esportare_sian are set, both conditions
            ' are appended, no row can satisfy them, and the list comes back empty.
            If obj.solo_esportati_al_sian = True Then
                query = query & " AND esportasian=true"
            End If
            If obj.solo_da_esportare_sian = True Then
                query = query & " AND esportasian=false"
            End If
            If obj.fkimballo > 0 Then
                query = query & " AND fkimballo=" & obj.fkimballo
            End If
            ' fk_magazzino is compared with the movement's own column, while mag2 and mag3 in the
            ' joins follow fk_magdest.
            If obj.fk_magazzino > 0 Then
                query = query & " AND fk_magazzino=" & obj.fk_magazzino
            End If
            If obj.solo_fondi_pendenti Then
                query = query & " AND fkfondipendenti>0"
            End If
            ' When both fk_recipiente and fkrecipiente_per_molitura are set, the container filter
            ' uses fkrecmol instead of fk_recipiente, and fk_recipiente only decides that some
            ' container filter applies. With fk_recipiente 0, nothing is added here, whatever
            ' fkrecipiente_per_molitura holds.
            If obj.fk_recipiente > 0 And obj.fkrecipiente_per_molitura > 0 Then
                query = query & " AND fkrecmol=" & obj.fkrecipiente_per_molitura

            ElseIf obj.fk_recipiente > 0 Then
                query = query & " AND fk_recipiente=" & obj.fk_recipiente


            End If
            ' The moltrac test runs only when attiva_moliture_tracciate is set. The two Ifs on
            ' molitura_tracciata exclude each other, so exactly one of moltrac=True or
            ' moltrac=False is appended.
            If obj.attiva_moliture_tracciate Then
                If obj.molitura_tracciata Then
                    query = query & " AND moltrac=True"
                End If
                If Not obj.molitura_tracciata Then
                    query = query & " AND moltrac=False"
                End If
            End If
            ' fk_registro restricts on the article's fkregistro through art1, not on the
            ' movement's own fk_registro column that the loop reads.
            If obj.fk_registro > 0 Then
                query = query & " AND art1.fkregistro=" & obj.fk_registro
            End If
            If obj.fk_lotto_confezionato > 0 Then
                query = query & " AND fk_lotto_confezionato=" & obj.fk_lotto_confezionato
            End If
            If obj.fk_anagrafica > 0 Then
                query = query & " AND magazzino.fk_anagrafica=" & obj.fk_anagrafica
            End If
            ' numero_operazione alone gives an exact match, and together with numero_oprazione_A
            ' it gives an inclusive range: 10 and 25 append "nop BETWEEN 10 AND 25". A value only
            ' in numero_oprazione_A adds nothing. The idop_causale and contatorebilancia filters
            ' below follow the same pattern.
            If obj.numero_operazione > 0 And obj.numero_oprazione_A = 0 Then
                query = query & " AND nop=" & obj.numero_operazione
            End If
            If obj.numero_operazione > 0 And obj.numero_oprazione_A > 0 Then
                query = query & " AND nop BETWEEN  " & obj.numero_operazione & " AND " & obj.numero_oprazione_A
            End If
            If obj.cod_operazione_causale > 0 And obj.cod_operazione_causale_A = 0 Then
                query = query & " AND idop_causale=" & obj.cod_operazione_causale
            End If
            If obj.cod_operazione_causale > 0 And obj.cod_operazione_causale_A > 0 Then
                query = query & " AND idop_causale BETWEEN  " & obj.cod_operazione_causale & " AND " & obj.cod_operazione_causale_A
            End If
            ' bilancia is bound as a text parameter, and when set it is the first positional
            ' parameter of the command.
            If obj.bilancia <> "" Then
                query = query & " AND bilancia=@bilancia"
                aggiungi_parametro(cmd, "@bilancia", OleDbType.VarChar, obj.bilancia)
            End If
            If obj.numero_bilancia > 0 And obj.numero_bilancia_A = 0 Then
                query = query & " AND contatorebilancia=" & obj.numero_bilancia
            End If
            If obj.numero_bilancia > 0 And obj.numero_bilancia_A > 0 Then
                query = query & " AND contatorebilancia BETWEEN  " & obj.numero_bilancia & " AND " & obj.numero_bilancia_A
            End If

            ' numero_molitura filters only as a range, and only when both ends are positive.
            ' carica_da_riepilogo_moliture decides whether the range applies to rifcodmol or to
            ' idop_causale. In the idop_causale case it stacks with any cod_operazione_causale
            ' filter added above.
            If obj.numero_molitura > 0 And obj.numero_molitura_A > 0 Then
                If obj.carica_da_riepilogo_moliture = True Then
                    query = query & " AND rifcodmol BETWEEN  " & obj.numero_molitura & " AND " & obj.numero_molitura_A
                Else
                    query = query & " AND idop_causale BETWEEN  " & obj.numero_molitura & " AND " & obj.numero_molitura_A
                End If
            End If
            ' When data_documento converts to a date, an exact match on the data column is added
            ' through a Date parameter.
            If IsDate(obj.data_documento) Then
                query = query & " AND data=@data"
                aggiungi_parametro(cmd, "@data", OleDbType.Date, obj.data_documento)
            End If
            ' A single document number is matched as text through a parameter. A range is compared
            ' numerically instead: ndoc & '' turns a NULL ndoc into an empty string, VAL reads its
            ' leading digits, and both ends go through CInt. So "5" to "12" appends "BETWEEN 5 AND
            ' 12" and matches ndoc "7", which a text comparison would place after "12". A
            ' non-numeric end makes CInt raise, and the call ends in the Catch.
            If obj.numero_documento <> "" And obj.numero_documento_A = "" Then
                query = query & " AND ndoc=@ndoc"
                aggiungi_parametro(cmd, "@ndoc", OleDbType.VarChar, obj.numero_documento)
            End If
            If obj.numero_documento <> "" And obj.numero_documento_A <> "" Then
                query = query & " AND VAL(ndoc & '') BETWEEN  " & CInt(obj.numero_documento) & " AND " & CInt(obj.numero_documento_A)
            End If
            ' Any nonzero fk_tipodocumento, positive or negative, adds the same parameterised
            ' match. Only 0 leaves the document type open.
            If obj.fk_tipodocumento > 0 Then
                query = query & " AND fktipodoc=@fktipodoc"
                aggiungi_parametro(cmd, "@fktipodoc", OleDbType.Integer, obj.fk_tipodocumento)
            End If
            If obj.fk_tipodocumento < 0 Then
                query = query & " AND fktipodoc=@fktipodoc"
                aggiungi_parametro(cmd, "@fktipodoc", OleDbType.Integer, obj.fk_tipodocumento)
            End If
            ' autofattura keeps rows flagged autofattura1. carica_solo_autofatture_da_emettere
            ' narrows them further to rows with fk_testata_documento 0, and it has no effect
            ' unless autofattura is set. emette_ricevuta and carica_solo_ricevute_da_emettere
            ' below work the same way.
            If obj.autofattura Then
                query = query & " AND autofattura1=true"
                If obj.carica_solo_autofatture_da_emettere Then
                    query = query & " AND fk_testata_documento=0"

                End If
            End If
            If obj.fattura Then
                query = query & " AND fattura1=true"
            End If
            ' With only fk_articolo set, the match is exact. With fk_articolo_fineoperazione as
            ' well, rows of either article are kept through IN. fk_articolo_fineoperazione alone
            ' adds no article filter.
            If obj.fk_articolo_fineoperazione = 0 And obj.fk_articolo > 0 Then
                If obj.fk_articolo > 0 Then
                    query = query & " AND magazzino.fk_articolo=" & obj.fk_articolo
                End If
            End If
            If obj.fk_articolo_fineoperazione > 0 And obj.fk_articolo > 0 Then
                query = query & " AND magazzino.fk_articolo IN (" & obj.fk_articolo & "," & obj.fk_articolo_fineoperazione & ")"
            End If
            ' fk_nomeclatore filters on any nonzero value. It is ANDed with the IN list built
            ' further down, so a value outside that list yields no rows.
            If obj.fk_nomeclatore > 0 Or obj.fk_nomeclatore < 0 Then
                query = query & " AND fk_nomeclatore=" & obj.fk_nomeclatore
            End If
            ' With attiva_ricerca_campgna_olearia set, annata is always filtered. An empty
            ' obj.annata matches only rows whose annata is the empty string, not rows where it is
            ' NULL, since NULL never equals a parameter.
            If obj.attiva_ricerca_campgna_olearia = True Then
                If obj.annata <> "" Then
                    query = query & " AND annata=@annata"
                    aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, obj.annata)
                Else
                    query = query & " AND annata=@annata"
                    aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, "")
                End If


            End If
            ' imballi decides what solo_carico and solo_scarico look at: the quantities carico and
            ' scarico normally, the package counts collic and collis when imballi is set. Setting
            ' both flags keeps only rows that are positive on both sides.
            If Not obj.imballi Then

                If obj.solo_carico Then
                    query = query & " AND magazzino.carico >0"
                End If
                If obj.solo_scarico Then
                    query = query & " AND magazzino.scarico >0"
                End If
            Else
                If obj.solo_carico Then
                    query = query & " AND magazzino.collic >0"
                End If
                If obj.solo_scarico Then
                    query = query & " AND magazzino.collis >0"
                End If
            End If

            ' attiva_ricerca_pagato and attiva_ricerca_fatturato give pagato and fatturato three
            ' states. Without the switch the column is ignored. With it, rows must equal the given
            ' Boolean, whether true or false.
            If obj.attiva_ricerca_pagato = True Then
                query = query & " AND pagato=@pagato"
                aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, obj.pagato)
            End If
            If obj.attiva_ricerca_fatturato = True Then
                query = query & " AND fatturato=@fatturato"
                aggiungi_parametro(cmd, "@fatturato", OleDbType.Boolean, obj.fatturato)
            End If
            If obj.emette_ricevuta Then
                query = query & " AND emricv=True"

                If obj.carica_solo_ricevute_da_emettere Then
                    query = query & " AND fk_testata_documento=0"

                End If
            End If
            If obj.lottorecipiente <> "" Then
                query = query & " AND lottorecipiente=@lottorecipiente"
                aggiungi_parametro(cmd, "@lottorecipiente", OleDbType.VarChar, obj.lottorecipiente)
            End If

            ' posizione is wrapped in % on both sides before binding, so it matches anywhere
            ' inside poszn.
            If obj.posizione <> "" Then
                query = query & " AND poszn LIKE @poszn"
                aggiungi_parametro(cmd, "@poszn", OleDbType.VarChar, "%" & obj.posizione & "%")
            End If
            ' rifdoctrac is only a filter here. It is not among the selected columns, so its value
            ' is not copied into the rows.
            If obj.riferimento_documento_tracciabilità <> "" Then
                query = query & " AND rifdoctrac=@rifdoctrac"
                aggiungi_parametro(cmd, "@rifdoctrac", OleDbType.VarChar, obj.riferimento_documento_tracciabilità)
            End If

            'altri scarichi col b3
            Dim doppio_filtro2 As Boolean = False
            ' Each solo_ flag below adds its fk_nomeclatore value to one shared IN list. The first
            ' flag that is set opens " AND fk_nomeclatore IN(" and sets doppio_filtro2, later ones
            ' append a comma and their value, and the list is closed after the last flag. For
            ' example, solo_b3 with solo_s1 gives " AND fk_nomeclatore IN(-8,-9)", so the flags
            ' combine as OR. A new flag must follow the same two-branch pattern and sit before the
            ' closing parenthesis.
            If obj.solo_b3 Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-8"
                    doppio_filtro2 = True
                Else
                    query = query & ",-8"
                End If
            End If
            If obj.solo_a1 Then

                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-4"
                    doppio_filtro2 = True
                Else

                    query = query & ",-4"

                End If
            End If
            If obj.solo_css Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-16"
                    doppio_filtro2 = True
                Else
                    query = query & ",-16"

                End If
            End If
            If obj.solo_s1 Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-9"
                    doppio_filtro2 = True
                Else
                    query = query & ",-9"

                End If
            End If
            If obj.solo_g3 Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-10"
                    doppio_filtro2 = True
                Else
                    query = query & ",-10"

                End If
            End If
            If obj.solo_m1 Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-12"
                    doppio_filtro2 = True
                Else
                    query = query & ",-12"

                End If
            End If
            If obj.solo_n Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-13"
                    doppio_filtro2 = True
                Else
                    query = query & ",-13"

                End If
            End If

            If obj.solo_o1 Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-15"
                    doppio_filtro2 = True
                Else
                    query = query & ",-15"

                End If
            End If
            If obj.solo_g7 Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-14"
                    doppio_filtro2 = True
                Else
                    query = query & ",-14"

                End If
            End If
            If obj.solo_sp Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-11"
                    doppio_filtro2 = True
                Else
                    query = query & ",-11"

                End If
            End If
            If obj.solo_nocciolino Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-24"
                    doppio_filtro2 = True
                Else
                    query = query & ",-24"

                End If
            End If
            If obj.solo_acqua_vegetazione Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-18"
                    doppio_filtro2 = True
                Else
                    query = query & ",-18"

                End If
            End If
            If obj.solo_A9 Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-25"
                    doppio_filtro2 = True
                Else
                    query = query & ",-25"

                End If
            End If
            If obj.solo_espandimento_sansa Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-27"
                    doppio_filtro2 = True
                Else
                    query = query & ",-27"

                End If
            End If
            If obj.solo_olive_conto_terzi Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-28"
                    doppio_filtro2 = True
                Else
                    query = query & ",-28"

                End If
            End If
            If obj.solo_moliuture_conto_terzi Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-30"
                    doppio_filtro2 = True
                Else
                    query = query & ",-30"

                End If
            End If
            If obj.solo_moliture_conto_deposito = True Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-31"
                    doppio_filtro2 = True
                Else
                    query = query & ",-31"

                End If
            End If
            If obj.solo_sansa_conto_deposito Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-33"
                    doppio_filtro2 = True
                Else
                    query = query & ",-33"

                End If
            End If
            If obj.solo_olio_deposito_conto_terzi Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-34"
                    doppio_filtro2 = True
                Else
                    query = query & ",-34"

                End If
            End If
            If obj.solo_sansa_deposito_conto_terzi Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-35"
                    doppio_filtro2 = True
                Else
                    query = query & ",-35"

                End If
            End If
            If obj.solo_restituzione_contoterzi Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-32"
                    doppio_filtro2 = True
                Else
                    query = query & ",-32"

                End If
            End If
            If obj.solo_acquisti_olio_italiano Then
                If Not doppio_filtro2 Then
                    query = query & " AND fk_nomeclatore IN(-36"
                    doppio_filtro2 = True
                Else
                    query = query & ",-36"

                End If
            End If
            ' The parenthesis is closed only if some flag opened the list. With no flag set, no IN
            ' condition is written at all.
            If doppio_filtro2 Then
                query = query & ")"
            End If
            If obj.attiva_ricerca_per_molitura Then
                query = query & " AND molite= " & obj.molite
            End If
            ' fkarticolo_molitura restricts on fkartmol, the article joined as art2, whose
            ' description the loop can put in place of the main one.
            If obj.fkarticolo_molitura > 0 Then
                query = query & " AND fkartmol=" & obj.fkarticolo_molitura
            End If
            ' Row order matters beyond display, because the SIAN day counter, the running stock
            ' and the running euro total are all computed in the order rows arrive. With none of
            ' the four ordering flags set, rows come by data_operazione and then id_magazzino.
            If obj.ordina_per_indice_annuale = False And obj.ordine_per_indice_giornaliero = False And obj.ordina_per_indice_causale = False And obj.ordina_per_indice_scontrino = False Then
                query = query & " ORDER BY data_operazione,magazzino.id_magazzino"
            Else
                ' Otherwise the chosen keys are written in a fixed order, nop, then idop_causale,
                ' then contatorebilancia, whichever flags were set. For example,
                ' ordina_per_indice_annuale with ordina_per_indice_scontrino gives "ORDER BY
                ' nop,contatorebilancia,magazzino.id_magazzino".
                query = query & " ORDER BY "
                Dim primo_doppio As Boolean = False
                If obj.ordina_per_indice_annuale Then
                    If Not primo_doppio Then
                        query = query & "nop"
                        primo_doppio = True
                    Else
                        query = query & ",nop"
                    End If
                End If

                If obj.ordina_per_indice_causale Then
                    If Not primo_doppio Then
                        query = query & "idop_causale"
                        primo_doppio = True
                    Else
                        query = query & ",idop_causale"
                    End If
                End If
                If obj.ordina_per_indice_scontrino Then
                    If Not primo_doppio Then
                        query = query & "contatorebilancia"
                        primo_doppio = True
                    Else
                        query = query & ",contatorebilancia"
                    End If
                End If

                ' id_magazzino is the last key in both orderings, so rows with equal keys keep a
                ' repeatable order and the running values come out the same on every run.
                query = query & ",magazzino.id_magazzino"

            End If


            cmd.CommandText = query
            Reader = cmd.ExecuteReader()
            ' The list is created only after the SELECT has succeeded, and rows are appended in
            ' the order the reader returns them.
            elenco = New List(Of tabella_movimenti_magazzino)
            de = ""

            ' contatore_ripetizione counts every row handled, skipped ones excluded; 0 marks the
            ' first row.
            contatore_ripetizione = 0
            ' numero_giorno starts at 0, so the first row linked to a previous operation raises it
            ' to 1.
            numero_giorno = 0
            While Reader.Read



                ' A fresh object is made for every row, including rows skipped by the check below,
                ' so no value can carry over from one row into the next.
                Dim obj_tabella As New tabella_movimenti_magazzino

                ' With a milling-container filter, rows with fk_nomeclatore -8 are skipped whole:
                ' no list entry, no SIAN count and no stock update. contatore_ripetizione does
                ' not advance for them, so the first row handled takes the first-row branches.
                If obj.fkrecipiente_per_molitura > 0 And Reader("fk_nomeclatore") = -8 Then

                Else
                    ' For a row with a positive id_operazione_precedente, numero_giorno flips from
                    ' 0 to 1 or from 1 back to 0. Any other row resets it. Three linked rows in a
                    ' row therefore carry 1, 0, 1, and a NULL or non-numeric value counts as no
                    ' link.
                    If IsNumeric(Reader("id_operazione_precedente")) Then
                        operazione_precedente = Reader("id_operazione_precedente")
                        If operazione_precedente > 0 Then
                            numero_giorno += 1
                            If numero_giorno = 2 Then
                                numero_giorno = 0
                            End If
                        Else
                            numero_giorno = 0

                        End If
                    Else
                        operazione_precedente = 0
                        numero_giorno = 0

                    End If
                    ' Only rows with a non-empty cdsian and asian true get a SIAN progressive. The
                    ' others get 0 and leave giorno_temp and numero_operazioni_sian untouched, so
                    ' they do not interrupt the day's count.
                    If (Reader("cdsian").ToString() <> "") AndAlso Not IsDBNull(Reader("asian")) AndAlso (Reader("asian") = True) Then
                        Dim giorno_corrente As Date = Reader("data_operazione")
                        ' contatore_ripetizione counts every handled row, SIAN or not, so this
                        ' branch fires only when the very first handled row is a SIAN row. A first
                        ' SIAN row later in the list goes to the day comparison instead, and
                        ' starts at 1 there because giorno_temp still holds the default Date.
                        If contatore_ripetizione = 0 Then
                            numero_operazioni_sian = 1

                        Else
                            ' Days are compared as dd/MM/yyyy text, so the time of day plays no
                            ' part.
                            If giorno_corrente.ToString("dd/MM/yyyy") = giorno_temp.ToString("dd/MM/yyyy") Then
                                ' On the same day, a row without a previous-operation link always
                                ' adds 1. A linked row adds 1 only when numero_giorno is 1, so a
                                ' pair of consecutive linked rows counts once. Example: an
                                ' unlinked row gets 1, two linked rows then get 2 and 2, and a
                                ' following unlinked row gets 3.
                                If operazione_precedente = 0 Then
                                    numero_operazioni_sian += 1
                                Else
                                    If numero_giorno = 1 Then
                                        numero_operazioni_sian += 1
                                    End If
                                End If


                            Else
                                numero_operazioni_sian = 1
                            End If

                        End If
                        obj_tabella.numero_operazioni_sian = numero_operazioni_sian

                        ' The day text is converted back to a Date, which keeps only the day part
                        ' for the next comparison.
                        giorno_temp = giorno_corrente.ToString("dd/MM/yyyy")

                    Else
                        obj_tabella.numero_operazioni_sian = 0
                    End If
                    With obj_tabella
                        .id_magazzino = Reader("idmag")
                        .esportasian = Reader("esportasian")
                        If IsNumeric(Reader("rifcodmol")) Then
                            .riferimento_codice_molitura = Reader("rifcodmol")
                        Else
                            .riferimento_codice_molitura = 0
                        End If

                        If IsNumeric(Reader("fkanag")) Then
                            .fk_anagrafica = Reader("fkanag")
                        Else
                            .fk_anagrafica = 0
                        End If
                        ' For a row with a positive fk_anagrafica, denominazione_anagrafica
                        ' becomes a multi-line block joined by CR LF. It holds "Codice: " and the
                        ' code when a code exists, then the name, then address and city joined by
                        ' "-". The "P.Iva: " and "C.Fisc.: " lines are added only when those
                        ' values are non-empty. Rows with fk_anagrafica 0 leave the field unset.
                        If .fk_anagrafica > 0 Then
                            .codice_anagrafica = Reader("cdanag").ToString()
                            If Reader("cdanag").ToString() <> "" Then
                                .denominazione_anagrafica = "Codice: " & Reader("cdanag").ToString()
                                .denominazione_anagrafica += Chr(13) & Chr(10) & Reader("dnanag").ToString()
                            Else
                                .denominazione_anagrafica = Reader("dnanag").ToString()
                            End If

                        End If
                        If .fk_anagrafica > 0 Then
                            .denominazione_anagrafica += Chr(13) & Chr(10) & Reader("indirizzo").ToString() & "-" & Reader("cit").ToString()

                        End If

                        If .fk_anagrafica > 0 Then
                            If Reader("piva").ToString() <> "" Then
                                .denominazione_anagrafica += Chr(13) & Chr(10) & "P.Iva: " & Reader("piva").ToString()
                            End If
                        End If
                        If .fk_anagrafica > 0 Then
                            If Reader("cf").ToString() <> "" Then
                                .denominazione_anagrafica += Chr(13) & Chr(10) & "C.Fisc.: " & Reader("cf").ToString()
                            End If

                        End If

                        ' fk_articolo is set again later from fka, which aliases the same
                        ' magazzino.fk_articolo column, so both reads agree.
                        If IsNumeric(Reader("fkart")) Then
                            .fk_articolo = Reader("fkart")
                        Else
                            .fk_articolo = 0
                        End If


                        ' recipiente_molitura comes from rec5, which is joined on fkrecmol just
                        ' like rec3.
                        .recipiente_molitura = Reader("cdrecmol").ToString()





                        .codice_articolo = Reader("cdart").ToString()
                        .barcode = Reader("barcd").ToString()
                        .descrizione_articolo = Reader("dsart").ToString()
                        .descrizione_cultivar = Reader("dsclt").ToString()
                        .annata = Reader("annata").ToString()
                        .um = Reader("um").ToString()
                        If IsNumeric(Reader("car")) Then
                            .carico = Reader("car")
                        Else
                            .carico = 0
                        End If
                        If IsNumeric(Reader("qtavendita")) Then
                            .qtavendita = Reader("qtavendita")
                        Else
                            .qtavendita = 0
                        End If

                        ' carico is stored net of qtavendita, so car 100 with qtavendita 30
                        ' becomes 70. This net value feeds the running stock and the euro amount
                        ' unless the next block replaces it.
                        .carico = .carico - .qtavendita


                        If IsNumeric(Reader("qtaolio")) Then
                            .qta_olio = Reader("qtaolio")
                        Else
                            .qta_olio = 0
                        End If

                        ' With a fkrecipiente_per_molitura filter and a positive qta_olio, the row
                        ' is shown from the fkrecmol side: the container comes from rec3, and the
                        ' article and cultivar come from art2. carico is replaced by qta_olio only
                        ' when neither elenco_da_tracciabilita nor solo_moliture is set, so car
                        ' 100 with qtaolio 16 then gives carico 16. Without oil, or without the
                        ' filter, the rec1 container code is used.
                        If obj.fkrecipiente_per_molitura > 0 Then
                            If .qta_olio > 0 Then
                                If Not obj.elenco_da_tracciabilita Then
                                    If Not obj.solo_moliture Then
                                        .carico = .qta_olio

                                    End If

                                End If
                                .descrizione_recipiente = Reader("cdrecds1").ToString()
                                .descrizione_articolo = Reader("dsart2").ToString()
                                .descrizione_cultivar = Reader("dsclt2").ToString()
                            Else
                                .descrizione_recipiente = Reader("cdrec").ToString()
                            End If
                        Else
                            .descrizione_recipiente = Reader("cdrec").ToString()
                        End If
                        If IsNumeric(Reader("scar")) Then
                            .scarico = Reader("scar")
                        Else
                            .scarico = 0
                        End If
                        If IsNumeric(Reader("prezzo_netto")) Then
                            .prezzo_netto = Reader("prezzo_netto")
                        Else
                            .prezzo_netto = 0
                        End If
                        If IsNumeric(Reader("iva")) Then
                            .iva = Reader("iva")
                        Else
                            .iva = 0
                        End If
                        .causale_documento = Reader("causale_documento").ToString()
                        If IsNumeric(Reader("fk_testata_documento")) Then
                            .fk_testata_documento = Reader("fk_testata_documento")
                        Else
                            .fk_testata_documento = 0
                        End If
                        If IsNumeric(Reader("fk_rigo_documento")) Then
                            .fk_rigo_documento = Reader("fk_rigo_documento")
                        Else
                            .fk_rigo_documento = 0
                        End If
                        .anno = Reader("an")
                        .data_documento = Reader("data")
                        .numero_documento = (Reader("ndoc").ToString())
                        .data_operazione = Reader("data_operazione")
                        If IsNumeric(Reader("fklst")) Then
                            .fk_listino = Reader("fklst")
                        Else
                            .fk_listino = 0
                        End If
                        .descrizione_listino = Reader("ds_lst").ToString()
                        .annotazioni = Reader("annt").ToString()

                        If IsNumeric(Reader("fk_lotto_confezionato")) Then
                            .fk_lotto_confezionato = Reader("fk_lotto_confezionato")
                        Else
                            .fk_lotto_confezionato = 0
                        End If

                        .codice_lotto = Reader("cdltconf").ToString()
                        ' visualizza_produttori_lotto appends supplier lines from lot L1 to
                        ' codice_lotto. The fondo and particella lines are added only when the
                        ' supplier name is non-empty, and each empty part is skipped.
                        If obj.visualizza_produttori_lotto Then

                            If Reader("dsfornlt").ToString() <> "" Then

                                .codice_lotto += Chr(13) & Chr(10) & "Forn: " & Reader("dsfornlt").ToString()
                                If Reader("dsfndlt").ToString() <> "" Then

                                    .codice_lotto += Chr(13) & Chr(10) & "Fondo: " & Reader("dsfndlt").ToString()
                                End If
                                If Reader("prtfndlt").ToString() <> "" Then

                                    .codice_lotto += Chr(13) & Chr(10) & "Part: " & Reader("prtfndlt").ToString()
                                End If

                            End If
                        End If

                        If IsNumeric(Reader("fk_lotto_confezionamento_dest")) Then
                            .fk_lotto_confezionamento_destinazione = Reader("fk_lotto_confezionamento_dest")
                        Else
                            .fk_lotto_confezionamento_destinazione = 0
                        End If
                        .codice_lotto_dest = Reader("cdltconfds").ToString()
                        ' codice_lotto_dest is built by the same rule, from lot L2 and its
                        ' supplier and field.
                        If obj.visualizza_produttori_lotto Then

                            If Reader("dsfornlt1").ToString() <> "" Then

                                .codice_lotto_dest += Chr(13) & Chr(10) & "Forn: " & Reader("dsfornlt1").ToString()
                                If Reader("dsfndlt1").ToString() <> "" Then

                                    .codice_lotto_dest += Chr(13) & Chr(10) & "Fondo: " & Reader("dsfndlt1").ToString()
                                End If
                                If Reader("prtfndlt1").ToString() <> "" Then

                                    .codice_lotto_dest += Chr(13) & Chr(10) & "Part: " & Reader("prtfndlt1").ToString()
                                End If
                            End If
                        End If
                        If IsNumeric(Reader("fk_nomeclatore")) Then
                            .fk_nomeclatore = Reader("fk_nomeclatore")
                        Else
                            .fk_nomeclatore = 0
                        End If

                        .descrizione_nomeclatore = Reader("dsnomc").ToString()
                        ' The nomenclature text is enriched only for rows that have a nomenclature
                        ' description. Rows without one keep an empty description, and
                        ' cod_operazione_causale and bilancia are not set here for them.
                        If .descrizione_nomeclatore <> "" Then
                            If IsNumeric(Reader("idop_causale")) Then
                                ' With idop_causale 12, cod_operazione_causale becomes 12 and the
                                ' description gains the line "Progressivo N. 12". A zero or
                                ' negative value sets neither.
                                If Reader("idop_causale") > 0 Then
                                    .cod_operazione_causale = Reader("idop_causale")
                                    .descrizione_nomeclatore += Chr(13) & Chr(10) & "Progressivo N. " & Reader("idop_causale")
                                End If
                            Else
                                .cod_operazione_causale = 0
                            End If
                            ' The bilancia line needs both a non-empty bilancia and a numeric
                            ' contatorebilancia. With a bilancia but no counter, only the bilancia
                            ' field is set.
                            If Reader("bilancia").ToString() <> "" Then
                                .bilancia = Reader("bilancia").ToString()
                                If IsNumeric(Reader("contatorebilancia")) Then
                                    .descrizione_nomeclatore += Chr(13) & Chr(10) & "Bilancia: " & Reader("bilancia").ToString() & " Progressivo N. " & Reader("contatorebilancia")
                                End If
                            Else
                                .bilancia = ""
                            End If
                            'solo per codice 2 linea molitura
                            If Reader("fk_nomeclatore") = -8 Then
                                ' For fk_nomeclatore -8, the description also gets the dslinea
                                ' line and one line for each resa value that is positive. A zero
                                ' or NULL resa adds nothing.
                                .descrizione_nomeclatore += Chr(13) & Chr(10) & "Linea: " & Reader("dslinea")
                                If IsNumeric(Reader("resa_olio_1")) Then
                                    If Reader("resa_olio_1") > 0 Then
                                        .descrizione_nomeclatore += Chr(13) & Chr(10) & "Resa Olio: " & Reader("resa_olio_1")
                                    End If
                                End If
                                If IsNumeric(Reader("resa_sansa_1")) Then
                                    If Reader("resa_sansa_1") > 0 Then
                                        .descrizione_nomeclatore += Chr(13) & Chr(10) & "Resa Sansa: " & Reader("resa_sansa_1")
                                    End If
                                End If
                                If IsNumeric(Reader("resa_acqua_1")) Then
                                    If Reader("resa_acqua_1") > 0 Then
                                        .descrizione_nomeclatore += Chr(13) & Chr(10) & "Resa Acqua: " & Reader("resa_acqua_1")
                                    End If
                                End If
                            End If
                            ' A positive rifcodmol adds a reference line with the datamol date in
                            ' dd/MM/yy form, the rec3 container code and the oil quantity. If
                            ' datamol is not a date, data_molitura keeps the default Date, and
                            ' that is what the line prints.
                            If IsNumeric(Reader("rifcodmol")) Then
                                If Reader("rifcodmol") > 0 Then
                                    Dim data_molitura As Date
                                    If IsDate(Reader("datamol")) Then
                                        data_molitura = Reader("datamol")
                                    End If


                                    .descrizione_nomeclatore += Chr(13) & Chr(10) & "Molitura N.: " & Reader("rifcodmol") & " del " & data_molitura.ToString("dd/MM/yy")
                                    .descrizione_nomeclatore += Chr(13) & Chr(10) & "Rec.: " & Reader("cdrecds1").ToString()

                                    If IsNumeric(Reader("qtaolio")) Then

                                        .descrizione_nomeclatore += " Qtà Olio: " & Reader("qtaolio")

                                        If Reader("qtaolio") > 0 Then

                                            ' Uses the raw car column, not the net .carico.
                                            ' Example: qtaolio 15 and car 100 append " - 15.00%",
                                            ' with the decimal separator of the current culture.
                                            If IsNumeric(Reader("car")) AndAlso Reader("car") > 0 Then
                                                Dim rendimento As Double = (Reader("qtaolio") / Reader("car")) * 100


                                                .descrizione_nomeclatore += " - " & rendimento.ToString("N2") & "%"
                                            End If
                                        End If
                                    End If


                                End If
                            End If
                        End If
                        If IsNumeric(Reader("nop")) Then
                            .numero_operazione = Reader("nop")
                        Else
                            .numero_operazione = 0
                        End If
                        .descrizione_recipiente_destinazione = Reader("cdrecds").ToString()

                        If IsNumeric(Reader("fktipodoc")) Then
                            .fk_tipodocumento = Reader("fktipodoc")
                        Else
                            .fk_tipodocumento = 0
                        End If

                        .descrizione_tipodocumento = Reader("dstpdoc").ToString()

                        .esportasian = Reader("esportasian")

                        If IsNumeric(Reader("id_operazione_precedente")) Then
                            .id_operazione_precedente = Reader("id_operazione_precedente")
                        Else
                            .id_operazione_precedente = 0
                        End If
                        .descrizione_magazzino_destinazione = Reader("dsmagdst").ToString()
                        .denominazione_committente = Reader("denominazione_committente").ToString()

                        .prezzo_ivato = Reader("ivato")
                        .pagato = Reader("pagato")

                        .fatturato = Reader("fatturato")

                        If IsNumeric(Reader("fkfd")) Then
                            .fkfondo = Reader("fkfd")
                        Else
                            .fkfondo = 0
                        End If
                        .descrizione_fondo = Reader("fd").ToString()

                        .particella = Reader("prt").ToString()


                        .molite = Reader("molite")
                        ' fkimballo is also the key that decides whether the row stays in the list
                        ' in imballi mode.
                        If IsNumeric(Reader("fkimballo")) Then
                            .fkimballo = Reader("fkimballo")
                        Else
                            .fkimballo = 0
                        End If
                        .descrizione_imballo = Reader("dsimb").ToString()
                        If IsNumeric(Reader("collic")) Then
                            .colli_carico = Reader("collic")
                        Else
                            .colli_carico = 0
                        End If
                        If IsNumeric(Reader("collis")) Then
                            .colli_scarico = Reader("collis")
                        Else
                            .colli_scarico = 0
                        End If
                        If IsNumeric(Reader("pdne")) Then
                            .pedane = Reader("pdne")
                        Else
                            .pedane = 0
                        End If
                        If IsNumeric(Reader("collitot")) Then
                            .colli_totali = Reader("collitot")
                        Else
                            .colli_totali = 0
                        End If
                        .posizione = Reader("poszn").ToString()

                        .targa = Reader("targa").ToString()

                        .codice_magazzino_dest = Reader("cdmgsian").ToString()

                        If IsNumeric(Reader("qtamol")) Then
                            .qta_molita = Reader("qtamol")
                        Else
                            .qta_molita = 0
                        End If
                        If IsNumeric(Reader("qtadamol")) Then
                            .qta_da_molire = Reader("qtadamol")
                        Else
                            .qta_da_molire = 0
                        End If
                        ' contatorebilancia is read twice: into numero_bilancia here, and into
                        ' numero_tracciato below for descrizione_autofattura.
                        If IsNumeric(Reader("contatorebilancia")) Then
                            .numero_bilancia = Reader("contatorebilancia")
                        Else
                            .numero_bilancia = 0
                        End If
                        If IsNumeric(Reader("qtasansa")) Then
                            .qta_sansa = Reader("qtasansa")
                        Else
                            .qta_sansa = 0
                        End If
                        If IsNumeric(Reader("qtaacqua")) Then
                            .qta_acqua = Reader("qtaacqua")
                        Else
                            .qta_acqua = 0
                        End If

                        If IsNumeric(Reader("fklinea")) Then
                            .fk_linea_lavorazione = Reader("fklinea")
                        Else
                            .fk_linea_lavorazione = 0
                        End If
                        .data_raccolta = Reader("dataraccolta")
                        If IsNumeric(Reader("fka")) Then
                            .fk_articolo = Reader("fka")
                        Else
                            .fk_articolo = 0
                        End If
                        Dim numero_tracciato As Integer
                        If IsNumeric(Reader("contatorebilancia")) Then
                            numero_tracciato = Reader("contatorebilancia")
                        Else
                            numero_tracciato = 0
                        End If

                        ' descrizione_autofattura uses descrizione_articolo as it stands here. It
                        ' therefore includes the art2 replacement above but not the colore and
                        ' taglia line appended further down. Example: bilancia "B" with counter 7
                        ' gives "Rif.Scontrino pesata N. B 7 del ", then the operation date, then
                        ' the article on a new line.
                        .descrizione_autofattura = "Rif.Scontrino pesata N. " & Reader("bilancia").ToString() & " " & numero_tracciato & " del " & .data_operazione.ToString("dd/MM/yyyy") & vbCrLf & .descrizione_articolo


                        ' Running stock for one container, computed only when tracciabilita and
                        ' fk_recipiente are set. The first handled row asks
                        ' giacenza_prima_recipiente for the opening stock, using criteria built
                        ' from that row's keys. Every later row starts from the previous row's
                        ' giacenza_dopo. Example: a seed of 500, then carico 200, gives 700, and a
                        ' following scarico of 50 gives 650.
                        If obj.tracciabilita And obj.fk_recipiente > 0 Then

                            If contatore_ripetizione = 0 Then
                                Dim classe_giacenza_prima As New tabella_movimenti_magazzino
                                With classe_giacenza_prima
                                    ' The seed needs fk_recipiente, fk_registro, fkart and nop to be
                                    ' non-NULL on the first row; a NULL raises and ends the call in
                                    ' the Catch. A NULL packaged lot is read as 0 (no lot filter).
                                    .fk_recipiente = Reader("fk_recipiente")
                                    If IsNumeric(Reader("fk_lotto_confezionato")) Then .fk_lotto_confezionato = Reader("fk_lotto_confezionato")
                                    .fk_registro = Reader("fk_registro")
                                    .fk_articolo = Reader("fkart")
                                    If IsNumeric(Reader("fkartmol")) Then
                                        .fkarticolo_molitura = Reader("fkartmol")
                                    Else
                                        .fkarticolo_molitura = 0
                                    End If

                                    .annata = Reader("annata").ToString()
                                    .data_operazione = Reader("data_operazione")
                                    .numero_operazione = Reader("nop")
                                    .anno = Reader("an")
                                    .fkrecipiente_per_molitura = obj.fkrecipiente_per_molitura
                                    If IsNumeric(Reader("idop_causale")) Then
                                        .cod_operazione_causale = Reader("idop_causale")
                                    End If
                                    .ordina_per_orario = obj.ordina_per_orario
                                    .modalita_frantoio = obj.modalita_frantoio

                                End With
                                ' This lookup runs once per call, on the shared open connection,
                                ' because every later row takes its opening stock from
                                ' giacenza_prima1.
                                .giacenza_prima = giacenza_prima_recipiente(connessione, classe_giacenza_prima)
                                classe_giacenza_prima = Nothing

                            Else
                                .giacenza_prima = giacenza_prima1

                            End If
                            ' If both carico and scarico are positive, the unload assignment below
                            ' wins. If neither is positive, giacenza_dopo equals giacenza_prima.
                            .giacenza_dopo = .giacenza_prima
                            If .carico > 0 Then
                                .giacenza_dopo = .giacenza_prima + .carico

                            End If
                            If .scarico > 0 Then
                                .giacenza_dopo = .giacenza_prima - .scarico

                            End If

                            ' giacenza_prima1 carries this row's closing stock to the next handled
                            ' row, including rows that are later left out of the list.
                            giacenza_prima1 = .giacenza_dopo

                        End If

                        ' calcola giacenze di lotti nei recipienti del frantoio
                        If obj.tracciabilita And obj.fk_recipiente = 0 And obj.fkrecipiente_per_molitura = 0 Then

                            If contatore_ripetizione = 0 Then
                                Dim classe_giacenza_prima As New tabella_movimenti_magazzino
                                With classe_giacenza_prima
                                    .fk_recipiente = 0
                                    .fk_lotto_confezionato = 0
                                    .fk_registro = Reader("fk_registro")

                                    .fk_articolo = Reader("fkart")
                                    If IsNumeric(Reader("fkartmol")) Then
                                        .fkarticolo_molitura = Reader("fkartmol")
                                    Else
                                        .fkarticolo_molitura = 0

                                    End If
                                    .annata = Reader("annata").ToString()
                                    .data_operazione = Reader("data_operazione")
                                    .numero_operazione = Reader("nop")
                                    .anno = Reader("an")
                                    .fkrecipiente_per_molitura = obj.fkrecipiente_per_molitura
                                    If IsNumeric(Reader("idop_causale")) Then
                                        .cod_operazione_causale = Reader("idop_causale")
                                    End If
                                    .ordina_per_orario = obj.ordina_per_orario
                                    .modalita_frantoio = obj.modalita_frantoio

                                End With

                                .giacenza_prima = giacenza_prima_recipiente(connessione, classe_giacenza_prima)

                                classe_giacenza_prima = Nothing
                            Else
                                .giacenza_prima = giacenza_prima1
                            End If


                            .giacenza_dopo = .giacenza_prima
                            If .carico > 0 Then
                                .giacenza_dopo = .giacenza_prima + .carico

                            End If
                            If .scarico > 0 Then
                                .giacenza_dopo = .giacenza_prima - .scarico

                            End If
                            ' giacenza_prima1 is shared with the container mode, but only one mode
                            ' can run in a call, so the two chains never mix.
                            giacenza_prima1 = .giacenza_dopo


                        End If
                        If IsNumeric(Reader("fkart")) Then
                            index = Reader("fkart")
                        Else
                            index = 0

                        End If
                        de = Reader("annata").ToString()
                        ' A datamol that is not a date leaves data_molitura as Nothing, which is
                        ' the default Date.
                        If IsDate(Reader("datamol")) Then
                            .data_molitura = Reader("datamol")
                        Else
                            .data_molitura = Nothing

                        End If
                        .descrizione_linea = Reader("dslinea").ToString()
                        If IsNumeric(Reader("fkfondipendenti")) Then
                            .fk_fondo_pendente = Reader("fkfondipendenti")
                        Else
                            .fk_fondo_pendente = 0
                        End If
                        If IsNumeric(Reader("fkrgfdpend")) Then
                            .fk_rigo_fondo_pendente = Reader("fkrgfdpend")
                        Else
                            .fk_rigo_fondo_pendente = 0
                        End If

                        .autofattura = Reader("autofattura1")
                        .fattura = Reader("fattura1")
                        .emette_ricevuta = Reader("emricv")
                        .segna_come_vendita_tracciata = Reader("vendittracc")

                        ' colore and taglia are appended to the article text on a new line, joined
                        ' by " - ", only when colore is non-empty. An empty taglia then leaves a
                        ' trailing " - ".
                        If Reader("colore").ToString() <> "" Then
                            .descrizione_articolo += Chr(13) & Chr(10) & Reader("colore").ToString() & " - " & Reader("taglia").ToString()

                        End If
                        If IsNumeric(Reader("caricoimb")) Then
                            .carico_imballi = Reader("caricoimb")
                        Else
                            .carico_imballi = 0
                        End If

                        If IsNumeric(Reader("scaricoimb")) Then
                            .scarico_imballi = Reader("scaricoimb")
                        Else
                            .scarico_imballi = 0
                        End If

                        ' For confezionato rows, colli_carico and colli_scarico are overwritten
                        ' with caricoimb and scaricoimb, replacing the collic and collis values
                        ' read above.
                        If Reader("confezionato") = True Then
                            .colli_carico = .carico_imballi
                            .colli_scarico = .scarico_imballi
                        End If
                        .confezionato = Reader("confezionato")

                        .prezzo_ivato = Reader("ivato")

                        ' Only rows with a positive net price get an amount: quantity times price,
                        ' rounded to 2 decimals with halves away from zero, so 2.5 × 0.25 = 0.625
                        ' becomes 0.63. scarico overrides carico when both are positive. With
                        ' neither positive, totale_euro keeps its default value and still enters
                        ' the running sum.
                        If .prezzo_netto > 0 Then
                            If .carico > 0 Then
                                .totale_euro = (.carico * .prezzo_netto)
                                .totale_euro = Math.Round(.totale_euro, 2, MidpointRounding.AwayFromZero)

                            End If

                            If .scarico > 0 Then
                                .totale_euro = (.scarico * .prezzo_netto)
                                .totale_euro = Math.Round(.totale_euro, 2, MidpointRounding.AwayFromZero)

                            End If
                            ' The running sum is added to saldo_euro, so row totals of 10 and then
                            ' 20 give the second row 30. Rows without a price skip both lines and
                            ' leave the sum unchanged.
                            totale_euro_scarico += .totale_euro
                            .saldo_euro += totale_euro_scarico
                        End If
                        .descrizione_trasportatore = Reader("dntrasp").ToString()

                        ' A sottoimballo description goes on a second line of descrizione_imballo.
                        If Reader("dssottim").ToString() <> "" Then
                            .descrizione_imballo += Chr(13) & Chr(10) & Reader("dssottim").ToString()
                        End If


                        .descrizionearticolo_molito = Reader("dsart2").ToString()

                        .lottorecipiente = Reader("lottorecipiente").ToString()
                        ' Unless svilupposian is set, a non-empty lottorecipiente is appended to
                        ' the container description after " : ". This happens after the container
                        ' has been chosen above, whichever source it came from.
                        If obj.svilupposian = False Then
                            If .descrizione_recipiente <> "" Then
                                If .lottorecipiente <> "" Then
                                    .descrizione_recipiente = .descrizione_recipiente & " : " & .lottorecipiente
                                End If

                            End If

                        End If

                        'fine operazioni
                    End With
                    ' Which rows are kept depends on imballi: a positive fkimballo in that mode, a
                    ' positive fk_articolo otherwise. A dropped row has still moved the SIAN
                    ' counter, the running stock and the running euro total.
                    If obj.imballi Then
                        If obj_tabella.fkimballo > 0 Then
                            elenco.Add(obj_tabella)
                        End If
                    Else
                        If obj_tabella.fk_articolo > 0 Then
                            elenco.Add(obj_tabella)
                        End If

                    End If
                    obj_tabella = Nothing
                    ' The counter advances only at the end of a handled row, so every first-row
                    ' test in that row sees 0. Rows dropped from the list still advance it.
                    contatore_ripetizione += 1
                End If




            End While
            Reader.Close()
            Reader = Nothing

            ' The return value is set before the command and connection are released. This path
            ' closes the connection only on success, and the Catch closes it on failure.
            elenco_record_riepilogo_moliture = elenco
            cmd.Dispose()
            cmd = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            ' On any error inside the Try, the exception text is shown in a modal MsgBox, and the
            ' caller gets Nothing instead of a list and must check for it.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_record_riepilogo_moliture = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        End Try


    End Function

End Class
