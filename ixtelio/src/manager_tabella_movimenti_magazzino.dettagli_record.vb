' Loads a single warehouse movement row, together with the descriptions from its related lookup
' tables, and returns it as a populated tabella_movimenti_magazzino. The caller passes a
' tabella_movimenti_magazzino whose flags and keys pick the filter: a document header plus line, a
' document header alone, or a movement id, each combined with the year. dettagli_record builds one
' large SELECT in the shared query field, adds a WHERE clause, binds the matching parameters and
' opens a reader on a connection made from stringa_di_connesione. It copies the first returned row
' field by field into a new object. It returns Nothing when no row matches or when an exception is
' caught.
Imports ixtelio.tabella_movimenti_magazzino
Imports System.Data.OleDb

Partial Public Class manager_tabella_movimenti_magazzino
    ''' <summary>
    ''' Returns a new object built from the first matching row, or Nothing. Of obj it reads only the
    ''' selector fields (dettaglio_per_testata_documento, fktestadoc_ricerca, fk_testata_documento,
    ''' fk_rigo_documento, id_magazzino, anno) and svilupposian; it never changes obj.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_movimenti_magazzino) As tabella_movimenti_magazzino
        query = ""
        ' The function-name variable starts as Nothing, so the result stays Nothing if the reader
        ' has no rows.
        dettagli_record = Nothing
        Dim conn As New OleDbConnection
        ' The connection string comes from the class-level field stringa_di_connesione, so that
        ' field must be set before this method is called.
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Try
            ' Every lookup uses a LEFT JOIN, so the movement row comes back even when a foreign
            ' key is zero or points nowhere; the columns from the joined table are then NULL.
            ' There are 23 joins inside 22 nested parentheses. Order matters: cultivar joins
            ' through art1, and artlnsansa and artlnacqua join through linea_lavorazione, so those
            ' joins must come after the tables they reference. The reader below reads columns by
            ' these AS aliases, so renaming an alias means changing the matching drd("...") key
            ' too.
            query = "SELECT magazzino.id_magazzino AS idmag,magazzino.fk_anagrafica AS fkanag,anag1.denominazione AS dnanag,anag1.codice AS cdanag,anag1.indirizzo AS indirizzo,anag1.partita_iva AS piva,anag1.codice_fiscale AS cf,magazzino.fk_articolo AS fkart,art1.codice AS cdart,cultivar.descrizione_cultivar AS dsclt,art1.descrizione AS dsart,um,magazzino.carico AS car,magazzino.scarico AS scar,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,magazzino.anno AS an1,data,magazzino.fk_listino AS fklst,listino_vendite.descrizione_listino AS ds_lst,magazzino.annotazione AS ant,art1.fkcultivar AS fkcultv,art1.fkregistro AS fkregstr,registro_movimenti.descrizione_registro AS ds_reg,fk_recipiente,rec1.codice AS cdrec,annata,data_operazione,fk_nomeclatore,nomeclatore_sian.descrizione_mov AS dsnom,nomeclatore_sian.confz AS confez,fk_recdest,rec2.codice AS cdrecds,fk_magazzino,mag1.descrizione_magazzino AS dsmag,fk_magdest,mag2.descrizione_magazzino AS dsmagdest,id_operazione_precedente,nop,fkcommittente,denominazione_committente,ndoc,lotto_carico,fk_lotto_confezionato,L1.codice_lotto AS cdltconf ,fk_lotto_confezionamento_dest,L2.codice_lotto AS cdltconfds ,nopsian,art1.fk_idcatsian AS fkctsn1,art1.fk_idorsian AS fkorsn1,art1.dsorsp AS fkorsp1,art1.psp AS psp1,art1.ef AS ef1,art1.bio AS bio1,art1.ct AS ctz1,art1.incv AS cvz1,fktipodoc,tipi_documenti.descrizione_documento AS dstpdoc,mag3.idsian AS cdsn,nm1.codsian AS cdopsian,codice_committente,mag4.idsian AS cdsndst,ivato,pagato,fatturato,fkfd,f1.descrizione_fondo AS fd,f2.particella AS prt,molite,idltrec,idltrecdest,fkimballo,imballi.descrizione_imballo AS dsimb,pdne,collitot,poszn,targa,composizione,composizione_prima,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,collic,collis,fkfondipendenti,fkrgfdpend,idtracciamol,resa_olio_1,resa_sansa_1,resa_acqua_1,idop_causale,linea_lavorazione.descrizione_linea AS dslnlav,artlnsansa.descrizione AS dssansalinea,artlnacqua.descrizione AS dsacqualinea,emricv,vendittracc,fkrecmol,esportasian,fktrasp11,anag2.denominazione AS trasp,colore,taglia,barcode1,fktracciaimb,confezionato,caricoimb,scaricoimb,confezionato,caricoimb,scaricoimb,datacert,numerocert,coldal,colal,capctconf,codusc,lottorecipiente FROM (((((((((((((((((((((( magazzino  LEFT JOIN listino_vendite ON magazzino.fk_listino=listino_vendite.id_listino) LEFT JOIN registro_movimenti ON magazzino.fk_registro=registro_movimenti.id_registro) LEFT JOIN recipienti AS rec1 ON magazzino.fk_recipiente=rec1.idrecipiente) LEFT JOIN nomeclatore_sian ON magazzino.fk_nomeclatore=nomeclatore_sian.id_nomeclatore) LEFT JOIN recipienti AS rec2 ON magazzino.fk_recdest=rec2.idrecipiente) LEFT JOIN magazzini AS mag1 ON magazzino.fk_magazzino=mag1.id_magazzino) LEFT JOIN magazzini AS mag2 ON magazzino.fk_magdest=mag2.id_magazzino) LEFT JOIN lotti AS L1 ON magazzino.fk_lotto_confezionato=L1.idlotto) LEFT JOIN lotti AS L2 ON magazzino.fk_lotto_confezionamento_dest=L2.idlotto) LEFT JOIN tipi_documenti  ON magazzino.fktipodoc=tipi_documenti.id_tipodoc) LEFT JOIN magazzini AS mag3 ON magazzino.fk_magazzino=mag3.id_magazzino) LEFT JOIN nomeclatore_sian AS nm1 ON magazzino.fk_nomeclatore=nm1.id_nomeclatore) LEFT JOIN anagrafica AS anag1 ON magazzino.fk_anagrafica=anag1.id_anagrafica) LEFT JOIN articoli AS art1 ON magazzino.fk_articolo=art1.id_prodotto) LEFT JOIN cultivar  ON art1.fkcultivar=cultivar.id_cultivar) LEFT JOIN magazzini AS mag4 ON magazzino.fk_magdest=mag4.id_magazzino) LEFT JOIN fondi AS f1 ON magazzino.fkfd=f1.id_terreno) LEFT JOIN fondi AS f2 ON magazzino.fkfd=f2.id_terreno) LEFT JOIN imballi  ON magazzino.fkimballo=imballi.id_imballo) LEFT JOIN linea_lavorazione ON linea_lavorazione.id_linea=magazzino.fklinea) LEFT JOIN articoli AS artlnsansa ON artlnsansa.id_prodotto=linea_lavorazione.fksansa) LEFT JOIN articoli AS artlnacqua ON artlnacqua.id_prodotto=linea_lavorazione.fkacqua) LEFT JOIN anagrafica AS anag2 ON magazzino.fktrasp11=anag2.id_anagrafica"
            Dim cmd As New OleDbCommand
            ' The filter is chosen by priority. A detail-by-document request matches header, line
            ' and year, which normally selects one line of a document.
            If obj.dettaglio_per_testata_documento = True Then
                query = query & " WHERE magazzino.fk_testata_documento=@magazzino.fk_testata_documento AND magazzino.fk_rigo_documento=@magazzino.fk_rigo_documento AND magazzino.anno=@magazzino.anno"
                ' OleDb binds parameters by their position rather than by name, so the order of
                ' these calls must follow the order of the placeholders in the WHERE text just
                ' appended.
                function_dll.aggiungi_parametro(cmd, "@magazzino.fk_testata_documento", OleDbType.Integer, obj.fk_testata_documento)
                function_dll.aggiungi_parametro(cmd, "@magazzino.fk_rigo_documento", OleDbType.Integer, obj.fk_rigo_documento)
                function_dll.aggiungi_parametro(cmd, "@magazzino.anno", OleDbType.Integer, obj.anno)
            Else
                ' With no detail flag, a positive header id searches by document header and year.
                ' This can match several movements, and only the first row the database returns is
                ' used, because the query has no ORDER BY.
                If obj.fktestadoc_ricerca > 0 Then
                    query = query & " WHERE magazzino.fk_testata_documento=@magazzino.fk_testata_documento AND magazzino.anno=@magazzino.anno"
                    function_dll.aggiungi_parametro(cmd, "@magazzino.fk_testata_documento", OleDbType.Integer, obj.fktestadoc_ricerca)
                    function_dll.aggiungi_parametro(cmd, "@magazzino.anno", OleDbType.Integer, obj.anno)
                Else
                    ' The fallback looks the movement up by its own id and year. The parameter
                    ' name differs from the placeholder, but binding is positional, so
                    ' id_magazzino fills the first slot and anno the second.
                    query = query & " WHERE magazzino.id_magazzino=@magazzino.id_magazzino AND magazzino.anno=@magazzino.anno"
                    function_dll.aggiungi_parametro(cmd, "@idmag", OleDbType.Integer, obj.id_magazzino)
                    function_dll.aggiungi_parametro(cmd, "@magazzino.anno", OleDbType.Integer, obj.anno)
                End If
            End If
            cmd.Connection = conn
            cmd.CommandText = query
            Dim drd As OleDbDataReader = cmd.ExecuteReader
            ' Only one Read is done, so any further matching rows are ignored.
            If drd.HasRows = True Then
                drd.Read()
                Dim rec As New tabella_movimenti_magazzino
                With rec
                    ' confezionamento is set only for a non-NULL value, so otherwise it keeps the
                    ' default of the new object.
                    If Not IsDBNull(drd("confez")) Then .confezionamento = drd("confez")
                    ' The IsNumeric pattern used for keys and quantities maps both NULL and
                    ' non-numeric values to 0. That way a missing lookup shows up as key 0 rather
                    ' than an error.
                    If IsNumeric(drd("idmag")) Then .id_magazzino = drd("idmag") Else .id_magazzino = 0
                    If IsNumeric(drd("fkanag")) Then .fk_anagrafica = drd("fkanag") Else .fk_anagrafica = 0
                    ' ToString on a NULL column gives an empty string, so text fields from
                    ' unmatched LEFT JOINs become empty instead of raising an error.
                    .denominazione_anagrafica = drd("dnanag").ToString
                    .codice_anagrafica = drd("cdanag").ToString
                    If IsNumeric(drd("fkart")) Then .fk_articolo = drd("fkart") Else .fk_articolo = 0
                    .codice_articolo = drd("cdart").ToString
                    .descrizione_articolo = drd("dsart").ToString
                    .um = drd("um").ToString
                    If IsNumeric(drd("car")) Then .carico = drd("car") Else .carico = 0
                    If IsNumeric(drd("scar")) Then .scarico = drd("scar") Else .scarico = 0
                    If IsNumeric(drd("prezzo_netto")) Then .prezzo_netto = drd("prezzo_netto") Else .prezzo_netto = 0
                    If IsNumeric(drd("iva")) Then .iva = drd("iva") Else .iva = 0
                    .causale_documento = drd("causale_documento").ToString
                    If IsNumeric(drd("fk_testata_documento")) Then .fk_testata_documento = drd("fk_testata_documento") Else .fk_testata_documento = 0
                    If IsNumeric(drd("fk_rigo_documento")) Then .fk_rigo_documento = drd("fk_rigo_documento") Else .fk_rigo_documento = 0
                    ' anno and data are copied directly without any NULL guard, unlike the
                    ' neighbouring key fields, so the conversion depends on the column holding a
                    ' value.
                    .anno = drd("an1")
                    .data_documento = drd("data")
                    If IsNumeric(drd("fklst")) Then .fk_listino = drd("fklst") Else .fk_listino = 0
                    .descrizione_listino = drd("ds_lst").ToString
                    .annotazioni = drd("ant").ToString
                    '''codifica sian articolo
                    If IsNumeric(drd("fkctsn1")) Then .fk_categoria_sian = drd("fkctsn1") Else .fk_categoria_sian = 0
                    If IsNumeric(drd("fkorsn1")) Then .fk_origine_sian = drd("fkorsn1") Else .fk_origine_sian = 0
                    .descrizione_origine_specifica_sian = drd("fkorsp1").ToString
                    ' The SIAN article flags (first pressing, cold extraction, organic, third
                    ' party, in conversion) default to False when the article join finds nothing.
                    If Not IsDBNull(drd("psp1")) Then .prima_spremitura = drd("psp1") Else .prima_spremitura = False
                    If Not IsDBNull(drd("ef1")) Then .estratto_freddo = drd("ef1") Else .estratto_freddo = False
                    If Not IsDBNull(drd("bio1")) Then .biologico = drd("bio1") Else .biologico = False
                    If Not IsDBNull(drd("ctz1")) Then .conto_terzi = drd("ctz1") Else .conto_terzi = False
                    If Not IsDBNull(drd("cvz1")) Then .in_conversione = drd("cvz1") Else .in_conversione = False
                    If IsNumeric(drd("fkcultv")) Then .fk_cultivar = drd("fkcultv") Else .fk_cultivar = 0
                    .descrizione_cultivar = drd("dsclt").ToString
                    If IsNumeric(drd("fkregstr")) Then .fk_registro = drd("fkregstr") Else .fk_registro = 0
                    .registro = drd("ds_reg").ToString
                    If IsNumeric(drd("fk_recipiente")) Then .fk_recipiente = drd("fk_recipiente") Else .fk_recipiente = 0
                    ' The recipient code goes into descrizione_recipiente. Further down it may get
                    ' the recipient lot appended to it.
                    .descrizione_recipiente = drd("cdrec").ToString
                    .annata = drd("annata").ToString
                    ' data_operazione is assigned without a NULL check, just like data above.
                    .data_operazione = drd("data_operazione")
                    If IsNumeric(drd("fk_nomeclatore")) Then .fk_nomeclatore = drd("fk_nomeclatore") Else .fk_nomeclatore = 0
                    .descrizione_nomeclatore = drd("dsnom").ToString
                    If IsNumeric(drd("fk_recdest")) Then .fk_rec_destinazione = drd("fk_recdest") Else .fk_rec_destinazione = 0
                    .descrizione_recipiente_destinazione = drd("cdrecds").ToString
                    If IsNumeric(drd("fk_magazzino")) Then .fk_magazzino = drd("fk_magazzino") Else .fk_magazzino = 0
                    .descrizione_magazzino = drd("dsmag").ToString
                    If IsNumeric(drd("fk_magdest")) Then .fk_idmagazzino_destinazione = drd("fk_magdest") Else .fk_idmagazzino_destinazione = 0
                    .descrizione_magazzino_destinazione = drd("dsmagdest").ToString
                    If IsNumeric(drd("id_operazione_precedente")) Then .id_operazione_precedente = drd("id_operazione_precedente") Else .id_operazione_precedente = 0
                    If IsNumeric(drd("nop")) Then .numero_operazione = drd("nop") Else .numero_operazione = 0
                    If IsNumeric(drd("nopsian")) Then .numero_operazioni_sian = drd("nopsian") Else .numero_operazioni_sian = 0
                    If IsNumeric(drd("fkcommittente")) Then .fkcommittente = drd("fkcommittente") Else .fkcommittente = 0
                    .denominazione_committente = drd("denominazione_committente").ToString
                    .numero_documento = drd("ndoc").ToString
                    .lotto_carico = drd("lotto_carico").ToString
                    If IsNumeric(drd("fk_lotto_confezionato")) Then .fk_lotto_confezionato = drd("fk_lotto_confezionato") Else .fk_lotto_confezionato = 0
                    .codice_lotto = drd("cdltconf").ToString
                    If IsNumeric(drd("fk_lotto_confezionamento_dest")) Then .fk_lotto_confezionamento_destinazione = drd("fk_lotto_confezionamento_dest") Else .fk_lotto_confezionamento_destinazione = 0
                    .codice_lotto_dest = drd("cdltconfds").ToString
                    If IsNumeric(drd("fktipodoc")) Then .fk_tipodocumento = drd("fktipodoc") Else .fk_tipodocumento = 0
                    .descrizione_tipodocumento = drd("dstpdoc").ToString
                    ' mag3 and mag4 join the same warehouse keys as mag1 and mag2. They exist only
                    ' to fetch the SIAN identifier of the source and destination warehouse, and
                    ' that identifier is forced to 0 when it is not numeric.
                    If IsNumeric(drd("cdsn")) Then .codice_magazzino_sian = drd("cdsn") Else .codice_magazzino_sian = 0
                    If IsNumeric(drd("cdsndst")) Then .codice_magazzino_dest = drd("cdsndst") Else .codice_magazzino_dest = 0
                    .codice_sian = drd("cdopsian").ToString
                    .codice_committente = drd("codice_committente").ToString
                    ' The flags ivato, pagato and fatturato are assigned as read, with no NULL
                    ' handling. The same holds below for molite, autofattura1, fattura1,
                    ' dataraccolta, emricv, vendittracc, esportasian and confezionato.
                    .prezzo_ivato = drd("ivato")
                    .pagato = drd("pagato")
                    .fatturato = drd("fatturato")
                    If IsNumeric(drd("fkfd")) Then .fkfondo = drd("fkfd") Else .fkfondo = 0
                    .descrizione_fondo = drd("fd").ToString
                    .particella = drd("prt").ToString
                    .molite = drd("molite")
                    .idlottorec = drd("idltrec").ToString
                    .idlottorecdest = drd("idltrecdest").ToString
                    If IsNumeric(drd("fkimballo")) Then .fkimballo = drd("fkimballo") Else .fkimballo = 0
                    .descrizione_imballo = drd("dsimb").ToString
                    ' Pallet and total parcel counts fall back to 0 when empty. posizione, targa
                    ' and the two composition strings fall back to empty text.
                    If IsNumeric(drd("pdne")) Then .pedane = drd("pdne") Else .pedane = 0
                    If IsNumeric(drd("collitot")) Then .colli_totali = drd("collitot") Else .colli_totali = 0
                    .posizione = drd("poszn").ToString
                    .targa = drd("targa").ToString
                    .composizione = drd("composizione").ToString
                    .composizione_prima = drd("composizione_prima").ToString
                    .bilancia = drd("bilancia").ToString
                    ' The scale name is kept as text, while its counter is numeric and defaults to
                    ' 0.
                    If IsNumeric(drd("contatorebilancia")) Then .numero_bilancia = drd("contatorebilancia") Else .numero_bilancia = 0
                    .autofattura = drd("autofattura1")
                    .fattura = drd("fattura1")
                    .data_raccolta = drd("dataraccolta")
                    ' The milling quantities and the yields that follow (olive milled and still to
                    ' mill, oil, pomace, water) each default to 0 on their own, so a partly filled
                    ' row still gives usable numbers.
                    If IsNumeric(drd("qtamol")) Then .qta_molita = drd("qtamol") Else .qta_molita = 0
                    If IsNumeric(drd("qtadamol")) Then .qta_da_molire = drd("qtadamol") Else .qta_da_molire = 0
                    If IsNumeric(drd("qtaolio")) Then .qta_olio = drd("qtaolio") Else .qta_olio = 0
                    If IsNumeric(drd("qtasansa")) Then .qta_sansa = drd("qtasansa") Else .qta_sansa = 0
                    If IsNumeric(drd("qtaacqua")) Then .qta_acqua = drd("qtaacqua") Else .qta_acqua = 0
                    If IsNumeric(drd("fklinea")) Then .fk_linea_lavorazione = drd("fklinea") Else .fk_linea_lavorazione = 0
                    If IsNumeric(drd("collic")) Then .colli_carico = drd("collic") Else .colli_carico = 0
                    If IsNumeric(drd("collis")) Then .colli_scarico = drd("collis") Else .colli_scarico = 0
                    If IsNumeric(drd("fkfondipendenti")) Then .fk_fondo_pendente = drd("fkfondipendenti") Else .fk_fondo_pendente = 0
                    If IsNumeric(drd("fkrgfdpend")) Then .fk_rigo_fondo_pendente = drd("fkrgfdpend") Else .fk_rigo_fondo_pendente = 0
                    If IsNumeric(drd("idtracciamol")) Then .id_traccia_molitura = drd("idtracciamol") Else .id_traccia_molitura = 0
                    If IsNumeric(drd("resa_olio_1")) Then .resa_olio = drd("resa_olio_1") Else .resa_olio = 0
                    If IsNumeric(drd("resa_sansa_1")) Then .resa_sansa = drd("resa_sansa_1") Else .resa_sansa = 0
                    If IsNumeric(drd("resa_acqua_1")) Then .resa_acqua = drd("resa_acqua_1") Else .resa_acqua = 0
                    If IsNumeric(drd("idop_causale")) Then .cod_operazione_causale = drd("idop_causale") Else .cod_operazione_causale = 0
                    ' These descriptions come from the processing line and its two linked articles
                    ' for pomace and water. All three are empty when fklinea matches no line.
                    .denominazione_line = drd("dslnlav").ToString
                    .denominazione_sansa_linea = drd("dssansalinea").ToString
                    .denominazione_acqua_linea = drd("dsacqualinea").ToString
                    .emette_ricevuta = drd("emricv")
                    .segna_come_vendita_tracciata = drd("vendittracc")
                    If IsNumeric(drd("fkrecmol")) Then .fkrecipiente_per_molitura = drd("fkrecmol") Else .fkrecipiente_per_molitura = 0
                    .esportasian = drd("esportasian")
                    If IsNumeric(drd("fktrasp11")) Then .fk_trasportatore = drd("fktrasp11") Else .fk_trasportatore = 0
                    .descrizione_trasportatore = drd("trasp").ToString
                    .colore = drd("colore").ToString
                    .taglia = drd("taglia").ToString
                    .barcode = drd("barcode1").ToString
                    ' fktracciaimballi links the movement to a packaging trace record and falls
                    ' back to 0 when that column is empty.
                    If IsNumeric(drd("fktracciaimb")) Then .fktracciaimballi = drd("fktracciaimb") Else .fktracciaimballi = 0
                    .confezionato = drd("confezionato")
                    If IsNumeric(drd("caricoimb")) Then .carico_imballi = drd("caricoimb") Else .carico_imballi = 0
                    If IsNumeric(drd("scaricoimb")) Then .scarico_imballi = drd("scaricoimb") Else .scarico_imballi = 0
                    ' For packaged movements, the parcel counts read from collic and collis are
                    ' replaced by the packaging load and unload counts. For example, with collic
                    ' 3, caricoimb 12 and confezionato True, colli_carico ends up as 12. This
                    ' depends on caricoimb and scaricoimb having been read just before.
                    If drd("confezionato") = True Then
                        .colli_carico = .carico_imballi
                        .colli_scarico = .scarico_imballi
                    End If
                    ' data_certificato is written only when the value is a real date, so otherwise
                    ' it keeps the default of the new object.
                    If IsDate(drd("datacert")) Then .data_certificato = drd("datacert")
                    .numero_certificato = drd("numerocert").ToString
                    .serie_collarini_dal = drd("coldal").ToString
                    .serie_collarini_al = drd("colal").ToString
                    If IsNumeric(drd("capctconf")) Then .capacita_confezione = drd("capctconf") Else .capacita_confezione = 0
                    .codice_uscita_operzione_da_magazzino = drd("codusc").ToString
                    .lottorecipiente = drd("lottorecipiente").ToString
                    ' Unless obj asks for SIAN processing, the recipient lot is appended to the
                    ' recipient code for display. For example, code "S01" with lot "L23" becomes
                    ' "S01 : L23". When either part is empty the code is left unchanged, so SIAN
                    ' processing always gets the bare code.
                    If obj.svilupposian = False Then
                        If .descrizione_recipiente <> "" Then
                            If .lottorecipiente <> "" Then
                                .descrizione_recipiente = .descrizione_recipiente & " : " & .lottorecipiente
                            End If
                        End If
                    End If
                End With
                ' The populated object becomes the return value. Setting rec to Nothing only
                ' clears the local variable, because the returned reference still points to the
                ' same object.
                dettagli_record = rec
                rec = Nothing
            End If
            ' On the success path the reader is closed before the connection, since an OleDb
            ' connection cannot be reused while a reader is open on it.
            drd.Close()
            drd = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            dettagli_record = Nothing
            ' Only the connection is closed here, because it is the one object certain to exist
            ' whichever step failed.
            conn.Close()
            conn.Dispose()
            conn = Nothing
        End Try
        Return dettagli_record
    End Function

End Class
