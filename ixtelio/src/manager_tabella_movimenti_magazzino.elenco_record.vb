' Runs one SQL SELECT over the warehouse movements table, left-joined to many lookup tables, with
' a WHERE clause and an ORDER BY assembled from the fields of a filter object. It then turns each
' returned row into a new movement object. Before the query it rewrites Null trace and packaging
' fields to 0 in the stored data. Placeholder filters get their values attached to the command
' while the text is built, so their order must follow the order of the placeholders. While reading
' rows it derives per-day SIAN sequence numbers, running stock before and after each row when
' traceability is asked for, a cumulative money balance and multi-line display texts; it returns
' the list, or Nothing after showing a message box when anything inside the Try fails.
Imports System.Data.OleDb
Partial Public Class manager_tabella_movimenti_magazzino
    ''' <summary>
    ''' Returns a new movement object for each kept row. obj is only read, as a set of filter and
    ''' display switches, and is never added to the list. dal and al bound the dates only when
    ''' obj.fktracciaimballi is 0. sian keeps only rows that have a SIAN code on an article flagged
    ''' for SIAN. If an exception is raised inside the Try the result is Nothing, so callers must
    ''' test for Nothing as well as for an empty list.
    ''' </summary>
    Public Function elenco_record(ByVal dal As Date, ByVal al As Date, ByVal obj As tabella_movimenti_magazzino, Optional ByVal stato_ricerca As stato = stato.undefined, Optional ByVal sian As Boolean = False) As List(Of tabella_movimenti_magazzino)
        Dim data_operazione_confronto As Date
        Dim cnt As Integer
        ' Holds the stock after the previous kept row, so each traceability row starts where the
        ' last one ended.
        Dim giacenza_progressiva As Double
        ' Sums totale_euro over every priced row read so far and is never reset during the call,
        ' which makes saldo_euro a running balance.
        Dim carico_totale As Double
        Dim contatore As Integer
        Dim data_molitura As Date
        Dim query_update As String
        ' query is not declared in this method, so it is a member of the class; after a successful
        ' call it still holds the full SQL text that was run.
        query = ""
        Dim elenco_op As List(Of tabella_movimenti_magazzino)
        Dim cnn As OleDbConnection
        Dim cmd As OleDbCommand
        Dim lettore_op As OleDbDataReader
        Dim id1 As Integer
        Dim precedente As Integer
        Dim nuova_op As Boolean
        Dim indice As Integer
        Dim riga_int As Integer
        Dim annata_precedente As String
        elenco_op = Nothing
        cnn = New OleDbConnection
        cnn.ConnectionString = Me.stringa_di_connesione
        ' The connection is opened before the Try, so a failure to open is not caught here and
        ' reaches the caller as an exception instead of a message box.
        cnn.Open()
        Try
            ' These two updates change stored data on every call. Turning a Null fktracciaimb into
            ' 0 is what lets the later filter fktracciaimb=0 match rows that never had a value,
            ' because Null never compares equal to 0 in SQL. Packaging quantities are set to 0
            ' only when both are Null, so a row with one value and one Null is left as it is.
            query_update = "UPDATE magazzino SET fktracciaimb=0 WHERE ([fktracciaimb] Is  Null)"
            cmd = New OleDbCommand(query_update, cnn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            query_update = "UPDATE magazzino SET caricoimb=0,scaricoimb=0 WHERE ([caricoimb] Is  Null) AND ([scaricoimb] Is  Null)"
            Dim cmd_popola As OleDbCommand = New OleDbCommand(query_update, cnn)
            cmd_popola.ExecuteNonQuery()
            cmd_popola = Nothing
            ' Some columns appear twice in this list. The reading loop finds each field by its
            ' alias or bare name, so renaming an alias means changing every lettore_op lookup that
            ' uses it.
            query = "SELECT magazzino.id_magazzino AS idmag,magazzino.fk_anagrafica AS fkanag,anag1.denominazione AS dnanag,"
            query += "anag1.codice AS cdanag,anag1.indirizzo AS indirizzo,anag1.citta AS cit,"
            query += "anag1.partita_iva AS piva,anag1.codice_fiscale AS cf,"
            query += "magazzino.fk_articolo AS fkart,art1.codice AS cdart,barcode1 AS barcd,cultivar.descrizione_cultivar AS dsclt,"
            query += "art1.descrizione AS dsart,art1.artsian AS asian,um,magazzino.carico AS car,magazzino.scarico AS scar,prezzo_netto,iva,causale_documento,"
            query += "fk_testata_documento,fk_rigo_documento,magazzino.anno AS an,data_operazione,magazzino.fk_listino AS fklst,listino_vendite.descrizione_listino AS ds_lst,"
            query += "magazzino.annotazione AS annt,annata,fk_nomeclatore,nomeclatore_sian.descrizione_mov AS dsnomc,"
            query += "nomeclatore_sian.codsian AS cdsian,nop,data,ndoc,rec1.codice AS cdrec,rec2.codice AS cdrecds,"
            query += "fk_recipiente,fk_lotto_confezionato,fk_registro,L1.codice_lotto AS cdltconf,L2.codice_lotto AS cdltconfds,"
            query += "fk_lotto_confezionamento_dest,nopsian,fktipodoc,esportasian,tipi_documenti.descrizione_documento AS dstpdoc,"
            query += "id_operazione_precedente,mag2.descrizione_magazzino AS dsmagdst,denominazione_committente,"
            query += "ivato,pagato,fatturato,fkfd,f1.descrizione_fondo AS fd,f1.particella AS prt,molite,fkimballo,"
            query += "imballi.descrizione_imballo AS dsimb,collic,collis,pdne,collitot,poszn,targa,mag3.idsian AS cdmgsian,"
            query += "qtamol,qtadamol,contatorebilancia,qtaolio,qtasansa,qtaacqua,fklinea,dataraccolta,magazzino.fk_articolo AS fka,"
            query += "datamol,linea_lavorazione.descrizione_linea AS dslinea,fkfondipendenti,fkrgfdpend,idop_causale,bilancia,contatorebilancia,"
            query += "resa_olio_1,resa_acqua_1,resa_sansa_1,rec3.codice AS cdrecds1,idop_causale,rifcodmol,emricv,autofattura1,fattura1,"
            query += "vendittracc,esportasian,anlt.denominazione AS dsfornlt,fnlt.descrizione_fondo AS dsfndlt,fnlt.particella AS prtfndlt,"
            query += "anlt1.denominazione AS dsfornlt1,fnlt1.descrizione_fondo AS dsfndlt1,fnlt1.particella AS prtfndlt1,cultivar2.descrizione_cultivar AS dsclt2,"
            query += "art2.descrizione AS dsart2,rec5.codice AS cdrecmol,rifcodmol,colore,taglia,confezionato,caricoimb,scaricoimb,confezionato,ivato,"
            query += "anagtrsp.denominazione AS dntrasp,sottoimballo.descrizione_sottoim AS dssottim,fkartmol,lottorecipiente,fkpagproduttori,"
            query += "annopagprod,rieppag.commento AS cmnt,rieppag.uscite AS uscpag,qtavendita,composizione,composizione_prima "
            ' Jet SQL, reached through OleDb and written with Access-style # date literals, needs
            ' nested parentheses when more than two tables are joined. Each opening parenthesis
            ' here is closed after one LEFT JOIN, and only the last join stays outside them, so
            ' adding a join means adding one "(" here and one ")" after it. Because every join is
            ' LEFT, a movement is returned even when a lookup is missing, and that lookup's
            ' columns come back as Null.
            query += "FROM ((((((((((((((((((((((((( magazzino  LEFT JOIN listino_vendite ON magazzino.fk_listino=listino_vendite.id_listino)"
            query += " LEFT JOIN nomeclatore_sian ON magazzino.fk_nomeclatore=nomeclatore_sian.id_nomeclatore) LEFT JOIN recipienti AS rec1 ON magazzino.fk_recipiente=rec1.idrecipiente)"
            query += " LEFT JOIN recipienti AS rec2 ON magazzino.fk_recdest=rec2.idrecipiente) LEFT JOIN lotti AS L1 ON magazzino.fk_lotto_confezionato=L1.idlotto)"
            query += " LEFT JOIN lotti AS L2 ON magazzino.fk_lotto_confezionamento_dest=L2.idlotto) LEFT JOIN tipi_documenti  ON magazzino.fktipodoc=tipi_documenti.id_tipodoc)"
            query += " LEFT JOIN magazzini AS mag2 ON magazzino.fk_magdest=mag2.id_magazzino) LEFT JOIN anagrafica AS anag1 ON magazzino.fk_anagrafica=anag1.id_anagrafica)"
            query += " LEFT JOIN articoli AS art1 ON magazzino.fk_articolo=art1.id_prodotto) LEFT JOIN cultivar  ON art1.fkcultivar=cultivar.id_cultivar)"
            query += " LEFT JOIN fondi AS f1 ON magazzino.fkfd=f1.id_terreno) LEFT JOIN imballi  ON magazzino.fkimballo=imballi.id_imballo)"
            query += " LEFT JOIN magazzini AS mag3 ON magazzino.fk_magdest=mag3.id_magazzino) LEFT JOIN linea_lavorazione ON magazzino.fklinea=linea_lavorazione.id_linea)"
            query += " LEFT JOIN recipienti AS rec3 ON magazzino.fkrecmol=rec3.idrecipiente) LEFT JOIN anagrafica AS anlt ON anlt.id_anagrafica=L1.fk_anagrafica)"
            query += " LEFT JOIN fondi AS fnlt ON fnlt.id_terreno=L1.fkfondo_1) LEFT JOIN anagrafica AS anlt1 ON anlt1.id_anagrafica=L2.fk_anagrafica)"
            query += " LEFT JOIN fondi AS fnlt1 ON fnlt1.id_terreno=L2.fkfondo_1) LEFT JOIN articoli AS art2 ON magazzino.fkartmol=art2.id_prodotto)"
            query += " LEFT JOIN cultivar AS cultivar2 ON art2.fkcultivar=cultivar2.id_cultivar) LEFT JOIN recipienti AS rec5 ON magazzino.fkrecmol=rec5.idrecipiente)"
            query += " LEFT JOIN anagrafica AS anagtrsp ON magazzino.fktrasp11=anagtrsp.id_anagrafica) LEFT JOIN sottoimballo ON magazzino.fksottoimballom=sottoimballo.id_sottoimballo)"
            ' This join matches on two columns at once, so a payment summary is attached only when
            ' both the id and the year agree.
            query += " LEFT JOIN riepilogo_scadenza_pagamento_documenti AS rieppag ON magazzino.fkpagproduttori=rieppag.id_riepilogo AND magazzino.annopagprod=rieppag.anno"
            ' There are two modes. With no packaging trace id, rows are bounded by date: on
            ' datamol when only milling rows are wanted, on data_operazione otherwise. Rows tied
            ' to a trace are then excluded. With a trace id, dal and al are ignored and rows are
            ' picked by trace id and year. Every later filter starts with AND, which relies on
            ' this WHERE always being present.
            If obj.fktracciaimballi = 0 Then
                If obj.solo_moliture = True Then
                    ' Dates are written as Jet # literals in month/day/year order with hours and
                    ' minutes. BETWEEN includes both ends, so a row stamped exactly at al is
                    ' returned.
                    query = query + " WHERE datamol BETWEEN  #" + dal.ToString("MM/dd/yyyy HH:mm") + " # AND #" + al.ToString("MM/dd/yyyy HH:mm") + "#"
                    If obj.fkrecipiente_per_molitura > 0 Then
                        query += " AND fkrecmol=" & obj.fkrecipiente_per_molitura
                    End If
                Else
                    query = query + " WHERE data_operazione BETWEEN  #" + dal.ToString("MM/dd/yyyy HH:mm") + " # AND #" + al.ToString("MM/dd/yyyy HH:mm") + "#"
                End If
                query += " AND fktracciaimb=0"
            Else
                query = query & " WHERE fktracciaimb=" & obj.fktracciaimballi & " AND magazzino.anno=" & obj.anno
            End If
            ' The command is created before the remaining filters because aggiungi_parametro
            ' attaches values to it as each placeholder is appended. The text itself is assigned
            ' only once it is complete.
            cmd = New OleDbCommand
            cmd.Connection = cnn
            ' The inequality drops rows whose SIAN code is empty text. Rows where the nomenclator
            ' join found nothing give Null, which also fails the comparison.
            If sian = True Then
                query = query + " AND nomeclatore_sian.codsian <>''" + " AND art1.artsian=true"
            End If
            ' For the id filters from here on, a value of 0 means no filter. The ids are
            ' concatenated into the text as numbers rather than passed as parameters.
            If obj.fk_trasportatore > 0 Then
                query = query + " AND fktrasp11=" & obj.fk_trasportatore
            End If
            If obj.fkfondo > 0 Then
                query = query + " AND fkfd=" & obj.fkfondo
            End If
            If obj.fk_sottoimballo > 0 Then
                query = query + " AND fksottoimballom=" & obj.fk_sottoimballo
            End If
            If obj.solo_esportati_al_sian = True Then
                query = query + " AND esportasian=true"
            End If
            If obj.solo_da_esportare_sian = True Then
                query = query + " AND esportasian=false"
            End If
            If obj.fkimballo > 0 Then
                query = query + " AND fkimballo=" & obj.fkimballo
            End If
            If obj.fk_magazzino > 0 Then
                query = query + " AND fk_magazzino=" & obj.fk_magazzino
            End If
            If obj.solo_fondi_pendenti = True Then
                query += " AND fkfondipendenti>0"
            End If
            If obj.fk_sottoimballo > 0 Then
                query = query + " AND fksottoimballom=" & obj.fk_sottoimballo
            End If
            ' When both a container and a milling container are set, only fkrecmol is filtered and
            ' fk_recipiente is not. With only a container set, rows are matched on fk_recipiente.
            If obj.fk_recipiente > 0 And obj.fkrecipiente_per_molitura > 0 Then
                query = query + " AND fkrecmol=" & obj.fkrecipiente_per_molitura
            Else
                If obj.fk_recipiente > 0 Then
                    query = query + " AND fk_recipiente=" & obj.fk_recipiente
                End If
            End If
            ' attiva_moliture_tracciate turns the boolean into a three-way choice: when it is off,
            ' moltrac is not filtered at all.
            If obj.attiva_moliture_tracciate = True Then
                If obj.molitura_tracciata = True Then
                    query += " AND moltrac=True"
                End If
                If obj.molitura_tracciata = False Then
                    query += " AND moltrac=False"
                End If
            End If
            ' The register filter uses the article's register from art1, not a register column of
            ' the movement.
            If obj.fk_registro > 0 Then
                query = query + " AND art1.fkregistro=" & obj.fk_registro
            End If
            If obj.fk_lotto_confezionato > 0 Then
                query = query + " AND fk_lotto_confezionato=" & obj.fk_lotto_confezionato
            End If
            If obj.fk_anagrafica > 0 Then
                query = query + " AND magazzino.fk_anagrafica=" & obj.fk_anagrafica
            End If
            ' This range pattern repeats for the causale code, the scale counter and the document
            ' number. A lower bound alone selects one value, both bounds select an inclusive
            ' range, and an upper bound alone adds nothing. Example: 5 and 0 gives nop=5; 5 and 9
            ' gives nop BETWEEN 5 AND 9; 0 and 9 gives no nop filter.
            If obj.numero_operazione > 0 And obj.numero_oprazione_A = 0 Then
                query = query + " AND nop=" & obj.numero_operazione
            End If
            If obj.numero_operazione > 0 And obj.numero_oprazione_A > 0 Then
                query = query + " AND nop BETWEEN  " & obj.numero_operazione & " AND " & obj.numero_oprazione_A
            End If
            If obj.cod_operazione_causale > 0 And obj.cod_operazione_causale_A = 0 Then
                query = query + " AND idop_causale=" & obj.cod_operazione_causale
            End If
            If obj.cod_operazione_causale > 0 And obj.cod_operazione_causale_A > 0 Then
                query = query + " AND idop_causale BETWEEN  " & obj.cod_operazione_causale & " AND " & obj.cod_operazione_causale_A
            End If
            ' From here on, text, date and boolean values go through named placeholders. OleDb
            ' binds them by position, so each aggiungi_parametro call must come in the same order
            ' as its placeholder appears in the final text.
            If obj.bilancia <> "" Then
                query += " AND bilancia=@bilancia"
                aggiungi_parametro(cmd, "@bilancia", OleDbType.VarChar, obj.bilancia)
            End If
            If obj.numero_bilancia > 0 And obj.numero_bilancia_A = 0 Then
                query = query + " AND contatorebilancia=" & obj.numero_bilancia
            End If
            If obj.numero_bilancia > 0 And obj.numero_bilancia_A > 0 Then
                query = query + " AND contatorebilancia BETWEEN  " & obj.numero_bilancia & " AND " & obj.numero_bilancia_A
            End If
            ' Milling numbers filter only when both bounds are above 0.
            ' carica_da_riepilogo_moliture picks whether they are matched against rifcodmol or
            ' against idop_causale.
            If obj.numero_molitura > 0 And obj.numero_molitura_A > 0 Then
                If obj.carica_da_riepilogo_moliture = True Then
                    query = query + " AND rifcodmol BETWEEN  " & obj.numero_molitura & " AND " & obj.numero_molitura_A
                Else
                    query = query + " AND idop_causale BETWEEN  " & obj.numero_molitura & " AND " & obj.numero_molitura_A
                End If
            End If
            If obj.carichisenzafondi = True Then
                query += " AND fkfd=0"
            End If
            If IsDate(obj.data_documento) Then
                query += " AND data=@data"
                aggiungi_parametro(cmd, "@data", OleDbType.Date, obj.data_documento)
            End If
            ' A single document number is compared as text, so it must match ndoc exactly.
            If obj.numero_documento <> "" And obj.numero_documento_A = "" Then
                query += " AND ndoc=@ndoc"
                aggiungi_parametro(cmd, "@ndoc", OleDbType.VarChar, obj.numero_documento)
            End If
            ' A range is compared as numbers. ndoc & '' turns a Null into empty text before VAL,
            ' and VAL of non-numeric text gives 0. Example: bounds 10 and 20 keep ndoc '15' but
            ' drop '5', which a text comparison would have kept. The bounds go through CInt, so a
            ' non-numeric bound raises an exception and the call ends in the Catch, returning
            ' Nothing.
            If obj.numero_documento <> "" And obj.numero_documento_A <> "" Then
                query = query + " AND VAL(ndoc & '') BETWEEN  " & CInt(obj.numero_documento) & " AND " & CInt(obj.numero_documento_A)
            End If
            ' Any nonzero document type, positive or negative, adds the same exact-match filter;
            ' only 0 leaves it out.
            If obj.fk_tipodocumento > 0 Then
                query += " AND fktipodoc=@fktipodoc"
                aggiungi_parametro(cmd, "@fktipodoc", OleDbType.Integer, obj.fk_tipodocumento)
            End If
            If obj.fk_tipodocumento < 0 Then
                query += " AND fktipodoc=@fktipodoc"
                aggiungi_parametro(cmd, "@fktipodoc", OleDbType.Integer, obj.fk_tipodocumento)
            End If
            ' With autofattura on, carica_solo_autofatture_da_emettere further keeps only rows not
            ' yet linked to a document header (fk_testata_documento=0). On its own that sub-flag
            ' does nothing.
            If obj.autofattura = True Then
                query += " AND autofattura1=true"

                If obj.carica_solo_autofatture_da_emettere = True Then
                    query += " AND fk_testata_documento=0"
                End If
            End If
            If obj.fattura = True Then
                query += " AND fattura1=true"
            End If
            ' With only fk_articolo set, rows must match it. When fk_articolo_fineoperazione is
            ' also set, either article is accepted: 12 and 30 give IN (12,30). A fineoperazione
            ' article without fk_articolo adds nothing.
            If obj.fk_articolo_fineoperazione = 0 And obj.fk_articolo > 0 Then
                If obj.fk_articolo > 0 Then
                    query = query + " AND magazzino.fk_articolo=" & obj.fk_articolo
                End If
            End If
            If obj.fk_articolo_fineoperazione > 0 And obj.fk_articolo > 0 Then
                query = query & " AND magazzino.fk_articolo IN (" & obj.fk_articolo & "," & obj.fk_articolo_fineoperazione & ")"
            End If
            ' Any nonzero nomenclator id filters exactly, negative ones included. The IN list
            ' built below is added as a further AND, so a row must satisfy both.
            If obj.fk_nomeclatore > 0 Or obj.fk_nomeclatore < 0 Then
                query = query + " AND fk_nomeclatore=" & obj.fk_nomeclatore
            End If
            ' When the campaign search is on, an empty annata still adds the filter, so only rows
            ' whose annata is stored as empty text match.
            If obj.attiva_ricerca_campgna_olearia = True Then
                If obj.annata <> "" Then
                    query += " AND annata=@annata"
                    aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, obj.annata)
                Else
                    query += " AND annata=@annata"
                    aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, "")
                End If
            End If
            ' imballi switches the load and unload tests from quantities to package counts. With
            ' both solo_carico and solo_scarico on, a row must have both.
            If obj.imballi = False Then
                If obj.solo_carico = True Then
                    query += " AND magazzino.carico >0"
                End If
                If obj.solo_scarico = True Then
                    query += " AND magazzino.scarico >0"
                End If
            Else
                If obj.solo_carico = True Then
                    query += " AND magazzino.collic >0"
                End If
                If obj.solo_scarico = True Then
                    query += " AND magazzino.collis >0"
                End If
            End If

            ' The attiva flags make pagato and fatturato three-way choices: when a flag is off,
            ' either stored value passes.
            If obj.attiva_ricerca_pagato = True Then
                query += " AND pagato=@pagato"
                aggiungi_parametro(cmd, "@pagato", OleDbType.Boolean, obj.pagato)
            End If
            If obj.attiva_ricerca_fatturato = True Then
                query += " AND fatturato=@fatturato"
                aggiungi_parametro(cmd, "@fatturato", OleDbType.Boolean, obj.fatturato)
            End If
            ' As with autofattura, the sub-flag narrows the rows only when emette_ricevuta is on.
            If obj.emette_ricevuta = True Then
                query += " AND emricv=True"

                If obj.carica_solo_ricevute_da_emettere = True Then
                    query += " AND fk_testata_documento=0"
                End If
            End If
            If obj.lottorecipiente <> "" Then
                query += " AND lottorecipiente=@lottorecipiente"
                aggiungi_parametro(cmd, "@lottorecipiente", OleDbType.VarChar, obj.lottorecipiente)
            End If
            ' The position is wrapped in % on both sides, so any poszn containing the text
            ' matches.
            If obj.posizione <> "" Then
                query += " AND poszn LIKE @poszn"
                aggiungi_parametro(cmd, "@poszn", OleDbType.VarChar, "%" & obj.posizione & "%")
            End If
            If obj.riferimento_documento_tracciabilità <> "" Then
                query += " AND rifdoctrac=@rifdoctrac"
                aggiungi_parametro(cmd, "@rifdoctrac", OleDbType.VarChar, obj.riferimento_documento_tracciabilità)
            End If
            ' andata records whether "IN(" has been written. The first enabled flag opens the list
            ' with its code, each later one appends ",code", and the list is closed once after the
            ' last check. Example: solo_b3 and solo_a1 give " AND fk_nomeclatore IN(-8,-4)". The
            ' flags therefore combine with OR among themselves.
            Dim andata As Boolean = False
            If obj.solo_b3 = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-8"
                    andata = True
                Else
                    query += ",-8"
                End If
            End If
            If obj.solo_a1 = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-4"
                    andata = True
                Else
                    query += ",-4"
                End If
            End If
            If obj.solo_css = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-16"
                    andata = True
                Else
                    query += ",-16"
                End If
            End If
            If obj.solo_s1 = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-9"
                    andata = True
                Else
                    query += ",-9"
                End If
            End If
            If obj.solo_g3 = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-10"
                    andata = True
                Else
                    query += ",-10"
                End If
            End If
            If obj.solo_m1 = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-12"
                    andata = True
                Else
                    query += ",-12"
                End If
            End If

            If obj.solo_n = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-13"
                    andata = True
                Else
                    query += ",-13"
                End If
            End If

            If obj.solo_o1 = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-15"
                    andata = True
                Else
                    query += ",-15"
                End If
            End If


            If obj.solo_g7 = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-14"
                    andata = True
                Else
                    query += ",-14"
                End If
            End If

            If obj.solo_sp = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-11"
                    andata = True
                Else
                    query += ",-11"
                End If
            End If

            If obj.solo_nocciolino = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-24"
                    andata = True
                Else
                    query += ",-24"
                End If
            End If
            If obj.solo_acqua_vegetazione = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-18"
                    andata = True
                Else
                    query += ",-18"
                End If
            End If
            If obj.solo_A9 = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-25"
                    andata = True
                Else
                    query += ",-25"
                End If
            End If
            If obj.solo_espandimento_sansa = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-27"
                    andata = True
                Else
                    query += ",-27"
                End If
            End If
            If obj.solo_olive_conto_terzi = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-28"
                    andata = True
                Else
                    query += ",-28"
                End If
            End If
            If obj.solo_moliuture_conto_terzi = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-30"
                    andata = True
                Else
                    query += ",-30"
                End If
            End If

            If obj.solo_moliture_conto_deposito = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-31"
                    andata = True
                Else
                    query += ",-31"
                End If
            End If

            If obj.solo_sansa_conto_deposito = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-33"
                    andata = True
                Else
                    query += ",-33"
                End If
            End If

            If obj.solo_olio_deposito_conto_terzi = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-34"
                    andata = True
                Else
                    query += ",-34"
                End If
            End If
            If obj.solo_sansa_deposito_conto_terzi = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-35"
                    andata = True
                Else
                    query += ",-35"
                End If
            End If
            If obj.solo_restituzione_contoterzi = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-32"
                    andata = True
                Else
                    query += ",-32"
                End If
            End If
            If obj.solo_acquisti_olio_italiano = True Then
                If andata = False Then
                    query += " AND fk_nomeclatore IN(-36"
                    andata = True
                Else
                    query += ",-36"
                End If
            End If
            ' The closing parenthesis is added only if some flag opened the list; otherwise no IN
            ' clause exists.
            If andata = True Then
                query += ")"
            End If

            ' obj.molite is concatenated straight into the text. When no nomenclator id was given,
            ' the milling search also fixes the code: -28 if solo_olive_conto_terzi is set, else
            ' -4. This is ANDed with any IN list above, so a list that lacks that code returns no
            ' rows.
            If obj.attiva_ricerca_per_molitura = True Then
                query += " AND molite= " & obj.molite
                If obj.fk_nomeclatore = 0 Then
                    If obj.solo_olive_conto_terzi = False Then
                        query += " AND fk_nomeclatore=-4"
                    Else
                        query += " AND fk_nomeclatore=-28"
                    End If
                End If

            End If

            If obj.fkarticolo_molitura > 0 Then
                query = query + " AND fkartmol=" & obj.fkarticolo_molitura
            End If
            ' SIAN category and origin are read from the article row, so these filter by the
            ' article's classification.
            If obj.fk_categoria_sian > 0 Then
                query = query & " AND art1.fk_idcatsian=" & obj.fk_categoria_sian
            End If
            If obj.fk_origine_sian > 0 Then
                query = query & " AND art1.fk_idorsian=" & obj.fk_origine_sian
            End If
            ' These article flags only narrow the rows. False means no filter, not that the flag
            ' must be false.
            If obj.prima_spremitura = True Then
                query += " AND art1.psp=true"
            End If
            If obj.estratto_freddo = True Then
                query += " AND art1.ef=true"
            End If
            If obj.biologico = True Then
                query += " AND art1.bio=true"
            End If
            If obj.conto_terzi = True Then
                query += " AND art1.ct=true"
            End If
            If obj.in_conversione = True Then
                query += " AND art1.incv=true"
            End If
            ' This placeholder gets its value only after the ORDER BY has been written. That still
            ' binds correctly because it is the last placeholder in the text.
            If obj.descrizione_origine_specifica_sian <> "" Then
                query += " AND art1.dsorsp=@art1.dsorsp"
            End If
            ' The payment filter needs both the payment id and its year, and both are concatenated
            ' even when 0.
            If obj.attivaricercaperpagamento = True Then
                query = query & " AND fkpagproduttori=" & obj.idtipopagamento & " AND annopagprod=" & obj.annopagamento
            End If
            ' The default order is operation date, then id. Any sort flag switches to the chosen
            ' columns in the fixed order nop, idop_causale, contatorebilancia, always ending with
            ' id_magazzino as a tiebreak. ordine_per_indice_giornaliero adds no column of its own,
            ' so with only that flag the order is just magazzino.id_magazzino. Example: annuale
            ' and scontrino give ORDER BY nop,contatorebilancia,magazzino.id_magazzino.
            If obj.ordina_per_indice_annuale = False And obj.ordine_per_indice_giornaliero = False And obj.ordina_per_indice_causale = False And obj.ordina_per_indice_scontrino = False Then
                query += " ORDER BY data_operazione,magazzino.id_magazzino"
            Else
                query += " ORDER BY "
                ' andata is reused here to know whether a comma is needed before the next column.
                andata = False
                If obj.ordina_per_indice_annuale = True Then
                    If andata = False Then
                        query += "nop"
                        andata = True
                    Else
                        query += ",nop"
                    End If
                End If

                If obj.ordina_per_indice_causale = True Then
                    If andata = False Then
                        query += "idop_causale"
                        andata = True
                    Else
                        query += ",idop_causale"
                    End If
                End If
                If obj.ordina_per_indice_scontrino = True Then
                    If andata = False Then
                        query += "contatorebilancia"
                        andata = True
                    Else
                        query += ",contatorebilancia"
                    End If
                End If

                If andata = False Then
                    query += "magazzino.id_magazzino"
                Else
                    query += ",magazzino.id_magazzino"
                End If
            End If
            cmd.CommandText = query
            ' This parameter is added after every other one, matching its placeholder being last
            ' in the text. Moving the dsorsp filter above another placeholder filter would shift
            ' every binding after it.
            If obj.descrizione_origine_specifica_sian <> "" Then
                aggiungi_parametro(cmd, "art1.dsorsp", OleDbType.LongVarChar, obj.descrizione_origine_specifica_sian)
            End If
            lettore_op = cmd.ExecuteReader
            ' The list is created only once the reader is open, so the caller gets either a list,
            ' possibly empty, or Nothing from the Catch.
            elenco_op = New List(Of tabella_movimenti_magazzino)
            annata_precedente = ""
            nuova_op = False
            precedente = 0
            id1 = 0
            ' precedente counts rows kept so far, and 0 marks the first kept one. The first row starts
            ' the per-day numbering and fetches the opening stock; later rows reuse the values
            ' carried in cnt, data_operazione_confronto and giacenza_progressiva.
            Do While lettore_op.Read = True
                ' A fresh object per row keeps values from being shared with obj or with other
                ' rows.
                Dim oggetto As New tabella_movimenti_magazzino
                ' When listing by milling container, milling rows (-8) are dropped whole and do not
                ' advance precedente.
                If obj.fkrecipiente_per_molitura > 0 And lettore_op("fk_nomeclatore") = -8 Then
                Else
                    ' id1 pairs up rows that point to a previous operation. It goes 1, 0, 1, 0
                    ' over a run of such rows and drops to 0 on any row without one, so only the
                    ' first of each pair advances the count below. id1 is updated before the SIAN
                    ' test, so non-SIAN rows still move it.
                    If IsNumeric(lettore_op("id_operazione_precedente")) = True Then
                        indice = lettore_op("id_operazione_precedente")

                        If indice > 0 Then
                            id1 += 1
                            If id1 = 2 Then
                                id1 = 0
                            End If
                        Else
                            id1 = 0
                        End If
                    Else
                        indice = 0
                        id1 = 0
                    End If
                    ' Only SIAN rows, those with a code and an article flagged true, are numbered.
                    ' Other rows get 0 and leave cnt and the comparison date untouched, so a
                    ' non-SIAN row between two SIAN rows of the same day does not restart the
                    ' count.
                    If lettore_op("cdsian").ToString <> "" AndAlso Not IsDBNull(lettore_op("asian")) AndAlso lettore_op("asian") = True Then
                        Dim datat As Date = lettore_op("data_operazione")
                        If precedente = 0 Then
                            cnt = 1
                        Else
                            ' Days are compared as dd/MM/yyyy text, so the time of day is ignored.
                            ' Example within one day: a plain row gets 1 and a second plain row 2;
                            ' a linked row with id1 1 gets 3, and its partner with id1 0 also gets
                            ' 3. A row on the next day restarts at 1.
                            If datat.ToString("dd/MM/yyyy") = data_operazione_confronto.ToString("dd/MM/yyyy") Then
                                If indice = 0 Then
                                    cnt += 1
                                Else
                                    If id1 = 1 Then
                                        cnt += 1
                                    End If
                                End If
                            Else
                                cnt = 1
                            End If
                        End If
                        oggetto.numero_operazioni_sian = cnt
                        data_operazione_confronto = datat.ToString("dd/MM/yyyy")
                    Else
                        oggetto.numero_operazioni_sian = 0
                    End If
                    With oggetto
                        .composizione = lettore_op("composizione").ToString
                        .composizione_prima = lettore_op("composizione_prima").ToString
                        .id_magazzino = lettore_op("idmag")
                        .esportasian = lettore_op("esportasian")
                        ' Nullable numeric columns follow one pattern in this block: when
                        ' IsNumeric is false, as for DBNull, the value is 0. Text columns use
                        ' ToString, which gives empty text for DBNull.
                        If IsNumeric(lettore_op("rifcodmol")) = True Then
                            .riferimento_codice_molitura = lettore_op("rifcodmol")
                        Else
                            .riferimento_codice_molitura = 0
                        End If

                        If IsNumeric(lettore_op("fkanag")) = True Then
                            .fk_anagrafica = lettore_op("fkanag")
                        Else
                            .fk_anagrafica = 0
                        End If
                        ' The party text is built as lines: "Codice: " plus the code, then the
                        ' name, "address-city", and the P.Iva and C.Fisc. lines when present.
                        ' Without a code it starts with the name. Example: code A1 gives "Codice:
                        ' A1" with the name on the next line. Rows without a party keep whatever
                        ' the new object holds.
                        If .fk_anagrafica > 0 Then
                            .codice_anagrafica = lettore_op("cdanag").ToString
                            If lettore_op("cdanag").ToString <> "" Then
                                .denominazione_anagrafica = "Codice: " + lettore_op("cdanag").ToString
                                .denominazione_anagrafica += vbCrLf + lettore_op("dnanag").ToString
                            Else
                                .denominazione_anagrafica = lettore_op("dnanag").ToString
                            End If
                        End If
                        If .fk_anagrafica > 0 Then
                            .denominazione_anagrafica += vbCrLf + lettore_op("indirizzo").ToString + "-" + lettore_op("cit").ToString
                        End If
                        If .fk_anagrafica > 0 Then
                            If lettore_op("piva").ToString <> "" Then
                                .denominazione_anagrafica += vbCrLf + "P.Iva: " + lettore_op("piva").ToString
                            End If
                        End If

                        If .fk_anagrafica > 0 Then
                            If lettore_op("cf").ToString <> "" Then
                                .denominazione_anagrafica += vbCrLf + "C.Fisc.: " + lettore_op("cf").ToString
                            End If
                        End If
                        If IsNumeric(lettore_op("fkart")) = True Then
                            .fk_articolo = lettore_op("fkart")
                        Else
                            .fk_articolo = 0
                        End If
                        .recipiente_molitura = lettore_op("cdrecmol").ToString
                        .codice_articolo = lettore_op("cdart").ToString
                        .barcode = lettore_op("barcd").ToString
                        .descrizione_articolo = lettore_op("dsart").ToString
                        .descrizione_cultivar = lettore_op("dsclt").ToString
                        .annata = lettore_op("annata").ToString
                        .um = lettore_op("um").ToString
                        If IsNumeric(lettore_op("car")) = True Then
                            .carico = lettore_op("car")
                        Else
                            .carico = 0
                        End If
                        If IsNumeric(lettore_op("qtavendita")) = True Then
                            .qtavendita = lettore_op("qtavendita")
                        Else
                            .qtavendita = 0
                        End If
                        ' In a milling search the load is reduced by the sold quantity: carico 500
                        ' and qtavendita 120 give 380. This adjusted carico then feeds the stock
                        ' and money totals below.
                        If obj.attiva_ricerca_per_molitura = True Then
                            .carico = .carico - .qtavendita
                        End If
                        If IsNumeric(lettore_op("qtaolio")) = True Then
                            .qta_olio = lettore_op("qtaolio")
                        Else
                            .qta_olio = 0
                        End If
                        ' When listing by milling container, rows that produced oil show the
                        ' milling container, the milled article and its cultivar. Their carico is
                        ' replaced by the oil quantity unless the list comes from traceability or
                        ' only milling rows are wanted. Rows without oil show the ordinary
                        ' container.
                        If obj.fkrecipiente_per_molitura > 0 Then
                            If .qta_olio > 0 Then
                                If obj.elenco_da_tracciabilita = False Then
                                    If obj.solo_moliture = False Then
                                        .carico = .qta_olio
                                    End If

                                End If
                                .descrizione_recipiente = lettore_op("cdrecds1").ToString
                                .descrizione_articolo = lettore_op("dsart2").ToString
                                .descrizione_cultivar = lettore_op("dsclt2").ToString
                            Else
                                .descrizione_recipiente = lettore_op("cdrec").ToString
                            End If
                        Else
                            .descrizione_recipiente = lettore_op("cdrec").ToString
                        End If

                        If IsNumeric(lettore_op("scar")) = True Then
                            .scarico = lettore_op("scar")
                        Else
                            .scarico = 0
                        End If
                        If IsNumeric(lettore_op("prezzo_netto")) = True Then
                            .prezzo_netto = lettore_op("prezzo_netto")
                        Else
                            .prezzo_netto = 0
                        End If
                        If IsNumeric(lettore_op("iva")) = True Then
                            .iva = lettore_op("iva")
                        Else
                            .iva = 0
                        End If
                        .causale_documento = lettore_op("causale_documento").ToString
                        If IsNumeric(lettore_op("fk_testata_documento")) = True Then
                            .fk_testata_documento = lettore_op("fk_testata_documento")
                        Else
                            .fk_testata_documento = 0
                        End If
                        If IsNumeric(lettore_op("fk_rigo_documento")) = True Then
                            .fk_rigo_documento = lettore_op("fk_rigo_documento")
                        Else
                            .fk_rigo_documento = 0
                        End If
                        .anno = lettore_op("an")
                        .data_documento = lettore_op("data")
                        .numero_documento = lettore_op("ndoc").ToString
                        .data_operazione = lettore_op("data_operazione")
                        If IsNumeric(lettore_op("fklst")) = True Then
                            .fk_listino = lettore_op("fklst")
                        Else
                            .fk_listino = 0
                        End If
                        .descrizione_listino = lettore_op("ds_lst").ToString
                        .annotazioni = lettore_op("annt").ToString
                        If IsNumeric(lettore_op("fk_lotto_confezionato")) = True Then
                            .fk_lotto_confezionato = lettore_op("fk_lotto_confezionato")
                        Else
                            .fk_lotto_confezionato = 0
                        End If
                        .codice_lotto = lettore_op("cdltconf").ToString
                        ' Supplier, field and plot lines are added to the lot code only when a
                        ' supplier is found; field and plot alone are not shown.
                        If obj.visualizza_produttori_lotto = True Then
                            If lettore_op("dsfornlt").ToString <> "" Then
                                .codice_lotto = .codice_lotto & vbCrLf + "Forn: " + lettore_op("dsfornlt").ToString
                                If lettore_op("dsfndlt").ToString <> "" Then
                                    .codice_lotto = .codice_lotto & vbCrLf + "Fondo: " + lettore_op("dsfndlt").ToString
                                End If
                                If lettore_op("prtfndlt").ToString <> "" Then
                                    .codice_lotto = .codice_lotto & vbCrLf + "Part: " + lettore_op("prtfndlt").ToString
                                End If


                            End If
                        End If
                        If IsNumeric(lettore_op("fk_lotto_confezionamento_dest")) = True Then
                            .fk_lotto_confezionamento_destinazione = lettore_op("fk_lotto_confezionamento_dest")
                        Else
                            .fk_lotto_confezionamento_destinazione = 0
                        End If
                        .codice_lotto_dest = lettore_op("cdltconfds").ToString
                        If obj.visualizza_produttori_lotto = True Then
                            If lettore_op("dsfornlt1").ToString <> "" Then
                                .codice_lotto_dest = .codice_lotto_dest & vbCrLf + "Forn: " + lettore_op("dsfornlt1").ToString
                                If lettore_op("dsfndlt1").ToString <> "" Then
                                    .codice_lotto_dest = .codice_lotto_dest & vbCrLf + "Fondo: " + lettore_op("dsfndlt1").ToString
                                End If
                                If lettore_op("prtfndlt1").ToString <> "" Then
                                    .codice_lotto_dest = .codice_lotto_dest & vbCrLf + "Part: " + lettore_op("prtfndlt1").ToString
                                End If
                            End If
                        End If


                        If IsNumeric(lettore_op("fk_nomeclatore")) = True Then
                            .fk_nomeclatore = lettore_op("fk_nomeclatore")
                        Else
                            .fk_nomeclatore = 0
                        End If
                        .descrizione_nomeclatore = lettore_op("dsnomc").ToString
                        ' The extra lines for progressive number, scale, line, yields and milling
                        ' are added only when the nomenclator description is not empty.
                        ' cod_operazione_causale is set only for an idop_causale above 0; for 0 or
                        ' a negative value it keeps what the new object was created with.
                        If .descrizione_nomeclatore <> "" Then
                            If IsNumeric(lettore_op("idop_causale")) = True Then
                                If lettore_op("idop_causale") > 0 Then
                                    .cod_operazione_causale = lettore_op("idop_causale")
                                    .descrizione_nomeclatore += vbCrLf + "Progressivo N. " & lettore_op("idop_causale")
                                End If
                            Else
                                .cod_operazione_causale = 0
                            End If
                            If lettore_op("bilancia").ToString <> "" Then
                                .bilancia = lettore_op("bilancia").ToString
                                If IsNumeric(lettore_op("contatorebilancia")) = True Then
                                    .descrizione_nomeclatore += vbCrLf + "Bilancia: " + lettore_op("bilancia").ToString + " Progressivo N. " & lettore_op("contatorebilancia")
                                End If
                            Else
                                .bilancia = ""
                            End If
                            ' Only rows with code -8 get the line and yield lines, and each yield
                            ' is shown only when it is above 0.
                            If lettore_op("fk_nomeclatore") = -8 Then
                                .descrizione_nomeclatore += vbCrLf + "Linea: " & lettore_op("dslinea")
                                If IsNumeric(lettore_op("resa_olio_1")) = True Then
                                    If lettore_op("resa_olio_1") > 0 Then
                                        .descrizione_nomeclatore += vbCrLf + "Resa Olio: " & lettore_op("resa_olio_1")
                                    End If
                                End If
                                If IsNumeric(lettore_op("resa_sansa_1")) = True Then
                                    If lettore_op("resa_sansa_1") > 0 Then
                                        .descrizione_nomeclatore += vbCrLf + "Resa Sansa: " & lettore_op("resa_sansa_1")
                                    End If
                                End If
                                If IsNumeric(lettore_op("resa_acqua_1")) = True Then
                                    If lettore_op("resa_acqua_1") > 0 Then
                                        .descrizione_nomeclatore += vbCrLf + "Resa Acqua: " & lettore_op("resa_acqua_1")
                                    End If
                                End If
                            End If
                            If IsNumeric(lettore_op("rifcodmol")) = True Then
                                If lettore_op("rifcodmol") > 0 Then
                                    .descrizione_nomeclatore += vbCrLf + "Molitura N.: " & lettore_op("rifcodmol")
                                    If IsDate(lettore_op("datamol")) = True Then
                                        data_molitura = lettore_op("datamol")
                                        .descrizione_nomeclatore += " del " + data_molitura.ToString("dd/MM/yy")
                                    End If

                                    .descrizione_nomeclatore += vbCrLf + "Rec.: " & lettore_op("cdrecds1").ToString
                                    If IsNumeric(lettore_op("qtaolio")) = True Then
                                        .descrizione_nomeclatore += " Qtà Olio: " & lettore_op("qtaolio")
                                        If lettore_op("qtaolio") > 0 Then
                                            Dim res As Double
                                            ' The yield divides oil by the raw car column, not by
                                            ' the adjusted carico: qtaolio 150 and car 1000 give
                                            ' 15.00%. N2 formats with the current culture's
                                            ' separators.
                                            res = lettore_op("qtaolio") / lettore_op("car") * 100
                                            .descrizione_nomeclatore += " - " & res.ToString("N2") + "%"
                                        End If
                                    End If

                                End If
                            End If
                        End If
                        If IsNumeric(lettore_op("nop")) = True Then
                            .numero_operazione = lettore_op("nop")
                        Else
                            .numero_operazione = 0
                        End If
                        .descrizione_recipiente_destinazione = lettore_op("cdrecds").ToString
                        If IsNumeric(lettore_op("fktipodoc")) = True Then
                            .fk_tipodocumento = lettore_op("fktipodoc")
                        Else
                            .fk_tipodocumento = 0
                        End If
                        .descrizione_tipodocumento = lettore_op("dstpdoc").ToString
                        .esportasian = lettore_op("esportasian")
                        If IsNumeric(lettore_op("id_operazione_precedente")) = True Then
                            .id_operazione_precedente = lettore_op("id_operazione_precedente")
                        Else
                            .id_operazione_precedente = 0
                        End If
                        .descrizione_magazzino_destinazione = lettore_op("dsmagdst").ToString
                        .denominazione_committente = lettore_op("denominazione_committente").ToString
                        .prezzo_ivato = lettore_op("ivato")
                        .pagato = lettore_op("pagato")
                        .fatturato = lettore_op("fatturato")
                        If IsNumeric(lettore_op("fkfd")) = True Then
                            .fkfondo = lettore_op("fkfd")
                        Else
                            .fkfondo = 0
                        End If

                        .descrizione_fondo = lettore_op("fd").ToString
                        .particella = lettore_op("prt").ToString
                        .molite = lettore_op("molite")
                        If IsNumeric(lettore_op("fkimballo")) = True Then
                            .fkimballo = lettore_op("fkimballo")
                        Else
                            .fkimballo = 0
                        End If

                        .descrizione_imballo = lettore_op("dsimb").ToString
                        If IsNumeric(lettore_op("collic")) = True Then
                            .colli_carico = lettore_op("collic")
                        Else
                            .colli_carico = 0
                        End If
                        If IsNumeric(lettore_op("collis")) = True Then
                            .colli_scarico = lettore_op("collis")
                        Else
                            .colli_scarico = 0
                        End If

                        If IsNumeric(lettore_op("pdne")) = True Then
                            .pedane = lettore_op("pdne")
                        Else
                            .pedane = 0
                        End If
                        If IsNumeric(lettore_op("collitot")) = True Then
                            .colli_totali = lettore_op("collitot")
                        Else
                            .colli_totali = 0
                        End If
                        .posizione = lettore_op("poszn").ToString
                        .targa = lettore_op("targa").ToString
                        .codice_magazzino_dest = lettore_op("cdmgsian").ToString
                        If IsNumeric(lettore_op("qtamol")) = True Then
                            .qta_molita = lettore_op("qtamol")
                        Else
                            .qta_molita = 0
                        End If
                        If IsNumeric(lettore_op("qtadamol")) = True Then
                            .qta_da_molire = lettore_op("qtadamol")
                        Else
                            .qta_da_molire = 0
                        End If
                        If IsNumeric(lettore_op("contatorebilancia")) = True Then
                            .numero_bilancia = lettore_op("contatorebilancia")
                        Else
                            .numero_bilancia = 0
                        End If
                        If IsNumeric(lettore_op("qtasansa")) = True Then
                            .qta_sansa = lettore_op("qtasansa")
                        Else
                            .qta_sansa = 0
                        End If
                        If IsNumeric(lettore_op("qtaacqua")) = True Then
                            .qta_acqua = lettore_op("qtaacqua")
                        Else
                            .qta_acqua = 0
                        End If
                        If IsNumeric(lettore_op("fklinea")) = True Then
                            .fk_linea_lavorazione = lettore_op("fklinea")
                        Else
                            .fk_linea_lavorazione = 0
                        End If
                        .data_raccolta = lettore_op("dataraccolta")
                        ' fka is the same column as fkart, so this sets fk_articolo to the value
                        ' it already got above.
                        If IsNumeric(lettore_op("fka")) = True Then
                            .fk_articolo = lettore_op("fka")
                        Else
                            .fk_articolo = 0
                        End If
                        If IsNumeric(lettore_op("contatorebilancia")) = True Then
                            riga_int = lettore_op("contatorebilancia")
                        Else
                            riga_int = 0
                        End If
                        ' This text is built at this point, so the article text may already be the
                        ' milled article from the container branch. It does not yet include the
                        ' colour and size added further down. A missing scale counter shows as 0.
                        .descrizione_autofattura = "Rif.Scontrino pesata N. " + lettore_op("bilancia").ToString + " " & riga_int & " del " & .data_operazione.ToString("dd/MM/yyyy") + vbCrLf + .descrizione_articolo
                        ' Stock tracking for one container. richiesta copies the keys of the first
                        ' kept row, and giacenza_prima_recipiente, called on the same open
                        ' connection, returns the stock before that row. Every later row starts
                        ' from the previous row's giacenza_dopo.
                        If obj.tracciabilita = True And obj.fk_recipiente > 0 Then
                            If precedente = 0 Then
                                Dim richiesta As New tabella_movimenti_magazzino
                                With richiesta
                                    .fk_recipiente = lettore_op("fk_recipiente")
                                    If IsNumeric(lettore_op("fk_lotto_confezionato")) = True Then .fk_lotto_confezionato = lettore_op("fk_lotto_confezionato")
                                    .fk_registro = lettore_op("fk_registro")
                                    .fk_articolo = lettore_op("fkart")
                                    If IsNumeric(lettore_op("fkartmol")) = True Then
                                        .fkarticolo_molitura = lettore_op("fkartmol")
                                    Else
                                        .fkarticolo_molitura = 0
                                    End If
                                    .annata = lettore_op("annata").ToString
                                    .data_operazione = lettore_op("data_operazione")
                                    .numero_operazione = lettore_op("nop")
                                    .anno = lettore_op("an")
                                    .fkrecipiente_per_molitura = obj.fkrecipiente_per_molitura
                                    If IsNumeric(lettore_op("idop_causale")) = True Then
                                        .cod_operazione_causale = lettore_op("idop_causale")
                                    End If
                                    .ordina_per_orario = obj.ordina_per_orario
                                    .modalita_frantoio = obj.modalita_frantoio
                                End With
                                .giacenza_prima = giacenza_prima_recipiente(cnn, richiesta)

                            Else
                                .giacenza_prima = giacenza_progressiva
                            End If
                            ' If a row has both a load and an unload, the unload wins. If it has
                            ' neither, giacenza_dopo equals giacenza_prima, and that
                            ' value is carried to the next row. Example: opening 100, load 20
                            ' gives 120; then an unload of 50 gives 70.
                            .giacenza_dopo = .giacenza_prima
                            If .carico > 0 Then
                                .giacenza_dopo = .giacenza_prima + .carico
                            End If
                            If .scarico > 0 Then
                                .giacenza_dopo = .giacenza_prima - .scarico
                            End If
                            giacenza_progressiva = .giacenza_dopo
                        End If
                        ' The same stock tracking when no container is selected: the request
                        ' clears container and lot, so giacenza_prima_recipiente is asked about
                        ' the register and article of the first row. With a milling container set
                        ' and no container, neither branch runs and no stock is computed.
                        If obj.tracciabilita = True And obj.fk_recipiente = 0 And obj.fkrecipiente_per_molitura = 0 Then
                            If precedente = 0 Then
                                Dim richiesta As New tabella_movimenti_magazzino
                                With richiesta
                                    .fk_recipiente = 0
                                    .fk_lotto_confezionato = 0
                                    .fk_registro = lettore_op("fk_registro")
                                    .fk_articolo = lettore_op("fkart")
                                    If IsNumeric(lettore_op("fkartmol")) = True Then
                                        .fkarticolo_molitura = lettore_op("fkartmol")
                                    Else
                                        .fkarticolo_molitura = 0
                                    End If
                                    .annata = lettore_op("annata").ToString
                                    .data_operazione = lettore_op("data_operazione")
                                    .numero_operazione = lettore_op("nop")
                                    .anno = lettore_op("an")
                                    .fkrecipiente_per_molitura = obj.fkrecipiente_per_molitura
                                    If IsNumeric(lettore_op("idop_causale")) = True Then
                                        .cod_operazione_causale = lettore_op("idop_causale")
                                    End If
                                    .ordina_per_orario = obj.ordina_per_orario
                                    .modalita_frantoio = obj.modalita_frantoio
                                End With
                                .giacenza_prima = giacenza_prima_recipiente(cnn, richiesta)
                            Else
                                .giacenza_prima = giacenza_progressiva
                            End If
                            .giacenza_dopo = .giacenza_prima
                            If .carico > 0 Then
                                .giacenza_dopo = .giacenza_prima + .carico
                            End If
                            If .scarico > 0 Then
                                .giacenza_dopo = .giacenza_prima - .scarico
                            End If
                            giacenza_progressiva = .giacenza_dopo
                        End If

                        If IsNumeric(lettore_op("fkart")) = True Then
                            contatore = lettore_op("fkart")
                        Else
                            contatore = 0
                        End If
                        annata_precedente = lettore_op("annata").ToString
                        If IsDate(lettore_op("datamol")) = True Then
                            .data_molitura = lettore_op("datamol")
                        Else
                            .data_molitura = Nothing
                        End If
                        .descrizione_linea = lettore_op("dslinea").ToString
                        If IsNumeric(lettore_op("fkfondipendenti")) = True Then
                            .fk_fondo_pendente = lettore_op("fkfondipendenti")
                        Else
                            .fk_fondo_pendente = 0
                        End If
                        If IsNumeric(lettore_op("fkrgfdpend")) = True Then
                            .fk_rigo_fondo_pendente = lettore_op("fkrgfdpend")
                        Else
                            .fk_rigo_fondo_pendente = 0
                        End If
                        .autofattura = lettore_op("autofattura1")
                        .fattura = lettore_op("fattura1")
                        .emette_ricevuta = lettore_op("emricv")
                        .segna_come_vendita_tracciata = lettore_op("vendittracc")
                        If lettore_op("colore").ToString <> "" Then
                            .descrizione_articolo += vbCrLf + lettore_op("colore").ToString + " - " + lettore_op("taglia").ToString
                        End If
                        If IsNumeric(lettore_op("caricoimb")) = True Then
                            .carico_imballi = lettore_op("caricoimb")
                        Else
                            .carico_imballi = 0
                        End If
                        If IsNumeric(lettore_op("scaricoimb")) = True Then
                            .scarico_imballi = lettore_op("scaricoimb")
                        Else
                            .scarico_imballi = 0
                        End If
                        ' For packaged rows the package counts come from caricoimb and scaricoimb,
                        ' replacing the collic and collis values read above.
                        If lettore_op("confezionato") = True Then
                            .colli_carico = .carico_imballi
                            .colli_scarico = .scarico_imballi
                        End If
                        .confezionato = lettore_op("confezionato")
                        .prezzo_ivato = lettore_op("ivato")
                        ' Money is computed only for priced rows: quantity times net price,
                        ' rounded to 2 decimals with halves away from zero. When both load and
                        ' unload are set, the unload amount replaces the load amount. Example:
                        ' 12.5 at 3.333 is 41.6625, which rounds to 41.66.
                        If .prezzo_netto > 0 Then
                            If .carico > 0 Then
                                .totale_euro = .carico * .prezzo_netto
                                .totale_euro = Math.Round(.totale_euro, 2, MidpointRounding.AwayFromZero)
                            End If
                            If .scarico > 0 Then
                                .totale_euro = .scarico * .prezzo_netto
                                .totale_euro = Math.Round(.totale_euro, 2, MidpointRounding.AwayFromZero)
                            End If
                            ' The running total covers all priced rows read so far, including rows
                            ' later left out of the list. Example: 41.66 and then 7.50 add 49.16
                            ' to the second row's saldo_euro. Unpriced rows add nothing and leave
                            ' their saldo_euro untouched.
                            carico_totale += .totale_euro

                            .saldo_euro += carico_totale
                        End If
                        .descrizione_trasportatore = lettore_op("dntrasp").ToString
                        If lettore_op("dssottim").ToString <> "" Then
                            .descrizione_imballo += vbCrLf + lettore_op("dssottim").ToString
                        End If

                        .descrizionearticolo_molito = lettore_op("dsart2").ToString

                        .lottorecipiente = lettore_op("lottorecipiente").ToString
                        ' Outside SIAN development mode the container text gets the container lot
                        ' appended, as "container : lot", but only when both are present.
                        If obj.svilupposian = False Then
                            If .descrizione_recipiente <> "" Then
                                If .lottorecipiente <> "" Then
                                    .descrizione_recipiente += " : " & .lottorecipiente
                                End If
                            End If
                        End If
                    End With
                    ' The short flags replace the multi-line texts built above with the bare name
                    ' or description. This drops the code, address, tax ids and extra nomenclator
                    ' lines.
                    If obj.accorciaanagrafica = True Then
                        oggetto.denominazione_anagrafica = lettore_op("dnanag").ToString
                    End If
                    If obj.accorcianomeclatore = True Then
                        oggetto.descrizione_nomeclatore = lettore_op("dsnomc").ToString
                    End If
                    If IsNumeric(lettore_op("fkpagproduttori")) = True Then
                        oggetto.idtipopagamento = lettore_op("fkpagproduttori")
                    Else
                        oggetto.idtipopagamento = 0
                    End If
                    If IsNumeric(lettore_op("annopagprod")) = True Then
                        oggetto.annopagamento = lettore_op("annopagprod")
                    Else
                        oggetto.annopagamento = 0
                    End If
                    oggetto.descrizione_tipopagamento = lettore_op("cmnt").ToString
                    ' The payment amount is formatted as currency in the current culture.
                    If IsNumeric(lettore_op("uscpag")) = True Then
                        Dim calc As Double = lettore_op("uscpag")
                        oggetto.descrizione_tipopagamento += " " & calc.ToString("C2")
                    End If
                    If IsNumeric(lettore_op("qtavendita")) = True Then
                        oggetto.qtavendita = lettore_op("qtavendita")
                    Else
                        oggetto.qtavendita = 0
                    End If
                    ' Decides which rows reach the list. In packaging mode only rows with a
                    ' packaging id are kept; otherwise only rows with an article are kept. Rows
                    ' left out here have still advanced the stock, the money total and precedente.
                    If obj.imballi = True Then

                        If oggetto.fkimballo > 0 Then
                            elenco_op.Add(oggetto)

                        End If
                    Else
                        If oggetto.fk_articolo > 0 Then
                            elenco_op.Add(oggetto)
                        End If
                    End If
                    ' This counts every row not dropped above.
                    precedente += 1
                End If
            Loop
            lettore_op.Close()
            lettore_op = Nothing
            ' Assigning to the function name sets the return value, which the final Return hands
            ' back.
            elenco_record = elenco_op
            cmd.Dispose()
            cmd = Nothing
            cnn.Close()
            cnn.Dispose()
            cnn = Nothing
        Catch ex As Exception
            ' On failure the user sees the message in a critical box and the function returns
            ' Nothing, so any rows already added are discarded. The connection is closed here as
            ' well.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_record = Nothing
            cnn.Close()
            cnn.Dispose()
            cnn = Nothing
        End Try
        ' Returns either the list built in the Try or Nothing from the Catch.
        Return elenco_record
    End Function
End Class
