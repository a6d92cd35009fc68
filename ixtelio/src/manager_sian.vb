' Reads single records from the anagrafica, magazzino, articoli, registro_movimenti,
' origine_specifica_sian and azienda tables through one OLE DB connection and copies each row into
' a record object. The caller builds the class with a connection string and opens the connection
' with apriconnesione. It then calls the detail methods it needs and closes with chiudiconnesione.
' Each detail method builds its SQL in the shared query field and binds key values taken from the
' passed object. It reads the first returned row and maps the columns to properties. Errors are
' shown in a message box and reported to the caller through the return value, never by rethrowing.
Imports System.Data.OleDb

''' <summary>
''' query and ccn are instance fields that every call overwrites or reads. Two calls running at the
''' same time on one instance would therefore share the same SQL text and connection.
''' </summary>
Public Class manager_sian
    ''' <summary>
    ''' Holds the SQL text of the command being built. Each detail method reassigns it completely
    ''' before appending its WHERE clause, so the value left from an earlier call plays no part in
    ''' the next one.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Set once by the constructor. apriconnesione reads it each time it creates a new connection,
    ''' so a reopened connection goes to the same database.
    ''' </summary>
    Dim stringa_di_connesione As String
    ''' <summary>
    ''' Holds the current connection. It is Nothing until apriconnesione runs and Nothing again
    ''' after chiudiconnesione. Each detail method attaches its command to whatever this field holds
    ''' at call time.
    ''' </summary>
    Dim ccn As OleDbConnection
    ''' <summary>
    ''' Creates a fresh connection from the stored string and opens it. There is no handler here, so
    ''' a failure to open propagates straight to the caller, unlike failures inside the detail
    ''' methods.
    ''' </summary>
    Public Sub apriconnesione()
        ccn = New OleDbConnection(stringa_di_connesione)
        ccn.Open()
    End Sub
    ''' <summary>
    ''' Closes the connection and clears the field. Any detail method called afterwards has no
    ''' connection until apriconnesione is called again. It expects a prior apriconnesione, because
    ''' ccn is used without a Nothing check.
    ''' </summary>
    Public Sub chiudiconnesione()
        ccn.Close()
        ccn = Nothing
    End Sub
    ''' <summary>
    ''' Only stores the connection string. No connection is made until apriconnesione is called.
    ''' </summary>
    Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Looks up one anagrafica row by id_anagrafica when it is positive, otherwise by partita_iva.
    ''' The row comes back with descriptions from the joined lookup tables. The result is Nothing
    ''' when no row matches. On any exception the result is an object whose id_anagrafica is -1, so
    ''' callers can tell a failure (-1) from a miss (Nothing).
    ''' </summary>
    Public Function dettagli_anagrafica_sian(ByVal obj As tabella_anagrafica) As tabella_anagrafica
        Dim cmd_sian As OleDbCommand = Nothing
        Dim my_reader As OleDbDataReader = Nothing
        Dim dettagli_anagrafica As tabella_anagrafica = Nothing
        Try
            ' Every join is a LEFT JOIN, so the anagrafica row is returned even when its listino,
            ' IVA, payment, bank, agent or plafond article is missing; those joined columns then
            ' arrive as null and ToString turns them into empty strings. aliquote_iva is joined
            ' twice on the same fk_iva, once plain for codice_iva and once as aliva for
            ' descrizione_iva. Columns that might clash are aliased, and the reader must use the
            ' alias (cd, fkiv, ds_pag and so on).
            query = "SELECT id_anagrafica,denominazione,anagrafica.codice AS cd,indirizzo,cap,citta,prov,partita_iva," + _
                  "codice_fiscale,telefono,fax,email,sito_web,cellulare,referente,cliente,fornitore,sconto,fk_listino," + _
                  "listino_vendite.descrizione_listino AS ds_list,annotazione,ds_nazione,anagrafica.fk_iva AS fkiv,aliquote_iva.codice_iva AS cd_iva," + _
                  "fk_pagamento ,tipi_pagamenti.descrizione_pagamento AS ds_pag,fk_banca ,banca.descrizione_banca AS ds_banc,coordinate_bancarie," + _
                  "annotazione_doc,trasportatore,nome,cognome,luogo_di_nascita,data_di_nascita,cod_fisco,sesso,statoditta,email_acq,email_vend,indagg," + _
                  "fkagente,agenti.denominazione_agente AS dnagente,plafon,cfe,codisc,dsdi,completa,idpaese,esportato,codprov,codcom,autoft,ft,committente," + _
                  "aliva.descrizione_iva AS dsiva,pedanedate,pedanerese,plafonpedane,cciaa1,ricv,espsiancf,fkartplafon,scadcert,ncert,plafoncert,articoli.descrizione AS dsart,annotazionecontratto,tecnico " + _
    "FROM ((((((anagrafica  LEFT JOIN listino_vendite ON anagrafica.fk_listino=listino_vendite.id_listino) LEFT JOIN aliquote_iva ON anagrafica.fk_iva=aliquote_iva.id_iva)" + _
    " LEFT JOIN tipi_pagamenti ON anagrafica.fk_pagamento=tipi_pagamenti.id_pagamento) LEFT JOIN banca ON anagrafica.fk_banca=banca.id_banca)" + _
    " LEFT JOIN agenti ON anagrafica.fkagente=agenti.id_agente) LEFT JOIN aliquote_iva AS aliva ON anagrafica.fk_iva=aliva.id_iva)" + _
    " LEFT JOIN articoli ON articoli.id_prodotto=anagrafica.fkartplafon"
            ' id_anagrafica takes precedence over partita_iva: an object with id 12 and a filled
            ' partita_iva is filtered by id alone. When id is 0 or less and partita_iva is empty,
            ' no WHERE is appended. The query then spans the whole table and the first row the
            ' provider returns is used.
            If obj.id_anagrafica > 0 Then
                query += " WHERE id_anagrafica=@id_anagrafica"
            ElseIf obj.partita_iva <> "" Then
                query += " WHERE partita_iva=@partita_iva"
            End If
            ' The command starts with no connection and no text. Parameters, connection and text
            ' can be attached in any order as long as all are set before ExecuteReader.
            cmd_sian = New OleDbCommand
            ' These conditions mirror the WHERE choice above, so exactly one parameter is added
            ' for the one placeholder in the text. The OLE DB provider binds parameters by
            ' position, not by name, so the order of additions is what matters.
            If obj.id_anagrafica > 0 Then
                aggiungi_parametro(cmd_sian, "@id_anagrafica", OleDbType.Integer, obj.id_anagrafica)
            ElseIf obj.partita_iva <> "" Then
                aggiungi_parametro(cmd_sian, "@partita_iva", OleDbType.VarChar, obj.partita_iva)
            End If
            cmd_sian.Connection = ccn
            cmd_sian.CommandText = query
            ' Runs on the shared connection. If apriconnesione was not called first, this throws
            ' and the catch below produces the -1 result.
            my_reader = cmd_sian.ExecuteReader
            ' Only the first row is read. If several rows share the same partita_iva, the result
            ' is whichever comes first in the provider's order, because the query has no ORDER BY.
            If my_reader.HasRows = True Then
                my_reader.Read()
                dettagli_anagrafica = New tabella_anagrafica
                With dettagli_anagrafica
                    ' This id, the cliente and fornitore flags, the fk_listino, fk_iva,
                    ' fk_pagamento and fk_banca keys, data_di_nascita and the other flags below
                    ' are assigned without a guard and rely on implicit conversion. A null in any
                    ' of them raises a cast error that jumps to the catch.
                    .id_anagrafica = my_reader("id_anagrafica")
                    .codice = my_reader("cd").ToString
                    .denominazione = my_reader("denominazione").ToString
                    .indirizzo = my_reader("indirizzo").ToString
                    .cap = my_reader("cap").ToString
                    .citta = my_reader("citta").ToString
                    .prov = my_reader("prov").ToString
                    .partita_iva = my_reader("partita_iva").ToString
                    .codice_fiscale = my_reader("codice_fiscale").ToString
                    .telefono = my_reader("telefono").ToString
                    .fax = my_reader("fax").ToString
                    .email = my_reader("email").ToString
                    .sito_web = my_reader("sito_web").ToString
                    .cellulare = my_reader("cellulare").ToString
                    .referente = my_reader("referente").ToString
                    .cliente = my_reader("cliente")
                    .fornitore = my_reader("fornitore")
                    .sconto = my_reader("sconto").ToString
                    .fk_listino = my_reader("fk_listino")
                    .descrizione_listino = my_reader("ds_list").ToString
                    .annotazione = my_reader("annotazione").ToString
                    .descrizione_nazione = my_reader("ds_nazione").ToString
                    .fk_iva = my_reader("fkiv")
                    .descrizione_codice_iva = my_reader("cd_iva").ToString
                    .fk_pagamento = my_reader("fk_pagamento")
                    .descrizione_pagamento = my_reader("ds_pag").ToString
                    .fk_banca = my_reader("fk_banca")
                    .descrizione_banca = my_reader("ds_banc").ToString
                    .coordinate_bancarie = my_reader("coordinate_bancarie").ToString
                    .annotazione_documento = my_reader("annotazione_doc").ToString
                    .trasportatore = my_reader("trasportatore")
                    .nome = my_reader("nome").ToString
                    .cognome = my_reader("cognome").ToString
                    .luogo_di_nascita = my_reader("luogo_di_nascita").ToString
                    .data_nascita = my_reader("data_di_nascita")
                    .cod_fisco = my_reader("cod_fisco").ToString
                    .sesso = my_reader("sesso").ToString
                    .stato_ditta = my_reader("statoditta").ToString
                    .email_acquisti = my_reader("email_acq").ToString
                    .email_vendite = my_reader("email_vend").ToString
                    .indirizzo_aggiuntivo = my_reader("indagg").ToString
                    ' IsNumeric returns False for a database null, so a missing agent key becomes
                    ' 0 instead of raising a cast error. The same guard turns missing plafond,
                    ' pallet and plafond-article values below into 0.
                    If IsNumeric(my_reader("fkagente")) Then
                        .fk_agente = my_reader("fkagente")
                    Else
                        .fk_agente = 0
                    End If
                    .denominazione_agente = my_reader("dnagente").ToString
                    If IsNumeric(my_reader("plafon")) Then
                        .plafon = my_reader("plafon")
                    Else
                        .plafon = 0
                    End If
                    .codice_fattureelettronica = my_reader("cfe").ToString
                    .codiceceiscrizione = my_reader("codisc").ToString
                    .descrizione_dichiarazione_intendo = my_reader("dsdi").ToString
                    .completa = my_reader("completa")
                    ' The available plafond is computed, not read. It is plafon minus
                    ' plafon_speso, and plafon_speso is never loaded from this row, so the fresh
                    ' object's own value is used. For plafon 5000 and plafon_speso 1200 the result
                    ' is 3800. When plafon is 0 or less, plafon_speso is forced to 0 and the
                    ' available amount equals plafon.
                    If dettagli_anagrafica.plafon > 0 Then
                        .plafon_disponobile = .plafon - .plafon_speso
                    Else
                        .plafon_speso = 0
                        .plafon_disponobile = .plafon
                    End If
                    .id_paese = my_reader("idpaese").ToString
                    .esportato = my_reader("esportato")
                    .codice_provincia = my_reader("codprov").ToString
                    .codice_comune = my_reader("codcom").ToString
                    .autofattura = my_reader("autoft")
                    .emette_fattura = my_reader("ft")
                    .committente = my_reader("committente")
                    .descrizione_iva = my_reader("dsiva").ToString
                    If IsNumeric(my_reader("pedanedate")) Then
                        .pedane_date = my_reader("pedanedate")
                    Else
                        .pedane_date = 0
                    End If
                    If IsNumeric(my_reader("plafonpedane")) Then
                        .plafon_pedane = my_reader("plafonpedane")
                    Else
                        .plafon_pedane = 0
                    End If
                    If IsNumeric(my_reader("pedanerese")) Then
                        .pedane_rese = my_reader("pedanerese")
                    Else
                        .pedane_rese = 0
                    End If
                    .cciaa = my_reader("cciaa1").ToString
                    .ricevuta_fiscale = my_reader("ricv")
                    .esporta_sian_come_cdo_fisc = my_reader("espsiancf")
                    If IsNumeric(my_reader("fkartplafon")) Then
                        .fk_articoloplafon = my_reader("fkartplafon")
                    Else
                        .fk_articoloplafon = 0
                    End If
                    .descrizione_articolo_plafon = my_reader("dsart").ToString
                    ' scadenza_cert takes the stored value only when IsDate accepts it. A null or
                    ' non-date value leaves an empty string instead.
                    If IsDate(my_reader("scadcert")) Then
                        .scadenza_cert = my_reader("scadcert")
                    Else
                        .scadenza_cert = ""
                    End If
                    .numero_cert = my_reader("ncert").ToString
                    If IsNumeric(my_reader("plafoncert")) Then
                        .plafoncert = my_reader("plafoncert")
                    Else
                        .plafoncert = 0
                    End If
                    .annotazione_contratto = my_reader("annotazionecontratto").ToString
                    .tecnico = my_reader("tecnico")
                End With
                ' Assigning to the function name sets the value the Return at the end hands back.
                ' When no row was found, it is never assigned and stays Nothing.
                dettagli_anagrafica_sian = dettagli_anagrafica
                dettagli_anagrafica = Nothing
            End If
            ' On success the reader is closed and the command disposed. An exception skips these
            ' lines and jumps to the catch, which repeats the release for whichever of the two
            ' objects was created.
            my_reader.Close()
            my_reader = Nothing
            cmd_sian.Dispose()
            cmd_sian = Nothing

        Catch ex As Exception
            If my_reader IsNot Nothing Then my_reader.Close()
            If cmd_sian IsNot Nothing Then cmd_sian.Dispose()
            ' Shows the error as a modal message and does not rethrow. The caller carries on and
            ' must inspect id_anagrafica to notice the failure.
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
            ' If the failure happened after the result was assigned, that object is kept and only
            ' its id is overwritten; otherwise a blank object is created. Either way,
            ' id_anagrafica -1 marks the failure.
            If dettagli_anagrafica_sian Is Nothing Then dettagli_anagrafica_sian = New tabella_anagrafica
            dettagli_anagrafica_sian.id_anagrafica = -1
        End Try

        Return dettagli_anagrafica_sian
    End Function
    ''' <summary>
    ''' Loads one magazzino movement together with names, codes and SIAN attributes. These cover its
    ''' party, article, cultivar, containers, warehouses, lots, document type, land parcel,
    ''' packaging, processing line and carrier. Which row is chosen depends on flags and keys in the
    ''' passed object. The result is Nothing both when nothing matches and when an error occurs, so
    ''' the two cases look the same to the caller.
    ''' </summary>
    Public Function dettagli_magazzino_sian(ByVal obj As tabella_movimenti_magazzino) As tabella_movimenti_magazzino
        Dim dettagli_movimento_magazzino As tabella_movimenti_magazzino = Nothing
        query = ""
        Dim cmd_sian As OleDbCommand = Nothing
        Dim my_reader As OleDbDataReader = Nothing
        Try
            ' Several tables are joined twice under different aliases on the same key. mag1 and
            ' mag3 both use fk_magazzino (description and SIAN id), and mag2 and mag4 both use
            ' fk_magdest. f1 and f2 both use fkfd (fondo description and particella), and
            ' nomeclatore_sian is joined plain and as nm1. articoli appears as art1 for the moved
            ' article and as artlnsansa and artlnacqua through the line's fksansa and fkacqua.
            ' anagrafica is anag1 for the party and anag2 for the carrier.
            query = "SELECT magazzino.id_magazzino AS idmag,magazzino.fk_anagrafica AS fkanag,anag1.denominazione AS dnanag,anag1.codice AS cdanag," + _
            "anag1.indirizzo AS indirizzo,anag1.partita_iva AS piva,anag1.codice_fiscale AS cf," + _
            "magazzino.fk_articolo AS fkart,art1.codice AS cdart,cultivar.descrizione_cultivar AS dsclt,art1.descrizione AS dsart,um,magazzino.carico AS car,magazzino.scarico AS scar," + _
            "prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,magazzino.anno AS an1,data,magazzino.fk_listino AS fklst," + _
            "listino_vendite.descrizione_listino AS ds_lst,magazzino.annotazione AS ant,art1.fkcultivar AS fkcultv,art1.fkregistro AS fkregstr,registro_movimenti.descrizione_registro AS ds_reg," + _
            "fk_recipiente,rec1.codice AS cdrec,annata,data_operazione,fk_nomeclatore,nomeclatore_sian.descrizione_mov AS dsnom,nomeclatore_sian.confz AS confez,fk_recdest,rec2.codice AS cdrecds," + _
            "fk_magazzino,mag1.descrizione_magazzino AS dsmag,fk_magdest,mag2.descrizione_magazzino AS dsmagdest," + _
            "id_operazione_precedente,nop,fkcommittente,denominazione_committente,ndoc,lotto_carico,fk_lotto_confezionato,L1.codice_lotto AS cdltconf ,fk_lotto_confezionamento_dest,L2.codice_lotto AS cdltconfds ,nopsian," + _
            "art1.fk_idcatsian AS fkctsn1,art1.fk_idorsian AS fkorsn1,art1.dsorsp AS fkorsp1,art1.psp AS psp1,art1.ef AS ef1,art1.bio AS bio1,art1.ct AS ctz1,art1.incv AS cvz1," + _
            "fktipodoc,tipi_documenti.descrizione_documento AS dstpdoc,mag3.idsian AS cdsn,nm1.codsian AS cdopsian,codice_committente,mag4.idsian AS cdsndst,ivato,pagato,fatturato,fkfd,f1.descrizione_fondo AS fd,f2.particella AS prt,molite,idltrec,idltrecdest,fkimballo,imballi.descrizione_imballo AS dsimb,pdne,collitot,poszn,targa,composizione,composizione_prima,bilancia,contatorebilancia,autofattura1,fattura1,dataraccolta,qtamol,qtadamol,qtaolio,qtasansa,qtaacqua,fklinea,collic,collis,fkfondipendenti,fkrgfdpend,idtracciamol,resa_olio_1,resa_sansa_1,resa_acqua_1,idop_causale,linea_lavorazione.descrizione_linea AS dslnlav,artlnsansa.descrizione AS dssansalinea,artlnacqua.descrizione AS dsacqualinea,emricv,vendittracc,fkrecmol,esportasian,fktrasp11,anag2.denominazione AS trasp,colore,taglia,barcode1,fktracciaimb,confezionato,caricoimb,scaricoimb,confezionato,caricoimb,scaricoimb,datacert,numerocert,coldal,colal,capctconf,codusc,lottorecipiente FROM (((((((((((((((((((((( magazzino  LEFT JOIN listino_vendite ON magazzino.fk_listino=listino_vendite.id_listino) LEFT JOIN registro_movimenti ON magazzino.fk_registro=registro_movimenti.id_registro)" + _
" LEFT JOIN recipienti AS rec1 ON magazzino.fk_recipiente=rec1.idrecipiente) LEFT JOIN nomeclatore_sian ON magazzino.fk_nomeclatore=nomeclatore_sian.id_nomeclatore) LEFT JOIN recipienti AS rec2 ON magazzino.fk_recdest=rec2.idrecipiente) LEFT JOIN magazzini AS mag1 ON magazzino.fk_magazzino=mag1.id_magazzino) LEFT JOIN magazzini AS mag2 ON magazzino.fk_magdest=mag2.id_magazzino)" + _
    " LEFT JOIN lotti AS L1 ON magazzino.fk_lotto_confezionato=L1.idlotto) LEFT JOIN lotti AS L2 ON magazzino.fk_lotto_confezionamento_dest=L2.idlotto) LEFT JOIN tipi_documenti  ON magazzino.fktipodoc=tipi_documenti.id_tipodoc)" + _
    " LEFT JOIN magazzini AS mag3 ON magazzino.fk_magazzino=mag3.id_magazzino) LEFT JOIN nomeclatore_sian AS nm1 ON magazzino.fk_nomeclatore=nm1.id_nomeclatore) LEFT JOIN anagrafica AS anag1 ON magazzino.fk_anagrafica=anag1.id_anagrafica)" + _
    " LEFT JOIN articoli AS art1 ON magazzino.fk_articolo=art1.id_prodotto) LEFT JOIN cultivar  ON art1.fkcultivar=cultivar.id_cultivar) LEFT JOIN magazzini AS mag4 ON magazzino.fk_magdest=mag4.id_magazzino)" + _
    " LEFT JOIN fondi AS f1 ON magazzino.fkfd=f1.id_terreno) LEFT JOIN fondi AS f2 ON magazzino.fkfd=f2.id_terreno) LEFT JOIN imballi  ON magazzino.fkimballo=imballi.id_imballo)" + _
    " LEFT JOIN linea_lavorazione ON linea_lavorazione.id_linea=magazzino.fklinea) LEFT JOIN articoli AS artlnsansa ON artlnsansa.id_prodotto=linea_lavorazione.fksansa) LEFT JOIN articoli AS artlnacqua ON artlnacqua.id_prodotto=linea_lavorazione.fkacqua)" + _
    " LEFT JOIN anagrafica AS anag2 ON magazzino.fktrasp11=anag2.id_anagrafica"
            ' The same command object receives the parameters for whichever of the three filters
            ' is chosen below, so each branch both appends its WHERE text and binds its values.
            cmd_sian = New OleDbCommand
            ' With dettaglio_per_testata_documento set, the row is the one tied to a document
            ' line: header id, line id and year. Otherwise a positive fktestadoc_ricerca selects
            ' by header and year, and anything else selects by id_magazzino and year. The year is
            ' in every filter, so an object carrying the wrong anno finds nothing.
            If obj.dettaglio_per_testata_documento = True Then
                query += " WHERE magazzino.fk_testata_documento=@magazzino.fk_testata_documento AND magazzino.fk_rigo_documento=@magazzino.fk_rigo_documento AND magazzino.anno=@magazzino.anno"
                ' Parameters are added in the same order as their placeholders appear. Binding is
                ' positional, so reordering these calls would pair the values with the wrong
                ' columns.
                aggiungi_parametro(cmd_sian, "@magazzino.fk_testata_documento", OleDbType.Integer, obj.fk_testata_documento)
                aggiungi_parametro(cmd_sian, "@magazzino.fk_rigo_documento", OleDbType.Integer, obj.fk_rigo_documento)
                aggiungi_parametro(cmd_sian, "@magazzino.anno", OleDbType.Integer, obj.anno)
            Else
                ' A header-and-year search can match several movements of the same document. Only
                ' the first row the provider returns is used below.
                If obj.fktestadoc_ricerca > 0 Then
                    query += " WHERE magazzino.fk_testata_documento=@magazzino.fk_testata_documento AND magazzino.anno=@magazzino.anno"
                    aggiungi_parametro(cmd_sian, "@magazzino.fk_testata_documento", OleDbType.Integer, obj.fktestadoc_ricerca)
                    aggiungi_parametro(cmd_sian, "@magazzino.anno", OleDbType.Integer, obj.anno)
                Else
                    ' Binding is positional: the id value fills the first placeholder and the year
                    ' the second, whatever names are given to the parameters.
                    query += " WHERE magazzino.id_magazzino=@magazzino.id_magazzino AND magazzino.anno=@magazzino.anno"
                    aggiungi_parametro(cmd_sian, "@idmag", OleDbType.Integer, obj.id_magazzino)
                    aggiungi_parametro(cmd_sian, "@magazzino.anno", OleDbType.Integer, obj.anno)
                End If
            End If
            cmd_sian.Connection = ccn
            cmd_sian.CommandText = query
            my_reader = cmd_sian.ExecuteReader
            ' Only one row is ever read, so later rows from a header-only search are ignored.
            If my_reader.HasRows = True Then
                my_reader.Read()
                dettagli_movimento_magazzino = New tabella_movimenti_magazzino
                With dettagli_movimento_magazzino
                    ' confezionamento is assigned only when the nomenclature's confz column is not
                    ' null. Otherwise the new object keeps its initial value rather than receiving
                    ' a default here.
                    If Not IsDBNull(my_reader("confez")) Then .confezionamento = my_reader("confez")
                    ' Most numeric keys and quantities below share this pattern: take the column
                    ' when IsNumeric accepts it, otherwise 0. A missing reference therefore shows
                    ' up as key 0 rather than an exception.
                    If IsNumeric(my_reader("idmag")) Then
                        .id_magazzino = my_reader("idmag")
                    Else
                        .id_magazzino = 0
                    End If
                    If IsNumeric(my_reader("fkanag")) Then
                        .fk_anagrafica = my_reader("fkanag")
                    Else
                        .fk_anagrafica = 0
                    End If
                    .denominazione_anagrafica = my_reader("dnanag").ToString
                    .codice_anagrafica = my_reader("cdanag").ToString
                    If IsNumeric(my_reader("fkart")) Then
                        .fk_articolo = my_reader("fkart")
                    Else
                        .fk_articolo = 0
                    End If
                    .codice_articolo = my_reader("cdart").ToString
                    .descrizione_articolo = my_reader("dsart").ToString
                    .um = my_reader("um").ToString
                    If IsNumeric(my_reader("car")) Then
                        .carico = my_reader("car")
                    Else
                        .carico = 0
                    End If
                    If IsNumeric(my_reader("scar")) Then
                        .scarico = my_reader("scar")
                    Else
                        .scarico = 0
                    End If
                    If IsNumeric(my_reader("prezzo_netto")) Then
                        .prezzo_netto = my_reader("prezzo_netto")
                    Else
                        .prezzo_netto = 0
                    End If
                    If IsNumeric(my_reader("iva")) Then
                        .iva = my_reader("iva")
                    Else
                        .iva = 0
                    End If
                    .causale_documento = my_reader("causale_documento").ToString
                    If IsNumeric(my_reader("fk_testata_documento")) Then
                        .fk_testata_documento = my_reader("fk_testata_documento")
                    Else
                        .fk_testata_documento = 0
                    End If
                    If IsNumeric(my_reader("fk_rigo_documento")) Then
                        .fk_rigo_documento = my_reader("fk_rigo_documento")
                    Else
                        .fk_rigo_documento = 0
                    End If
                    ' anno, data, data_operazione, dataraccolta and the ivato, pagato, fatturato,
                    ' molite, autofattura1, fattura1 and similar flags are read without a null
                    ' guard. A null in any of them ends in the catch and a Nothing result.
                    .anno = my_reader("an1")
                    .data_documento = my_reader("data")
                    If IsNumeric(my_reader("fklst")) Then
                        .fk_listino = my_reader("fklst")
                    Else
                        .fk_listino = 0
                    End If
                    .descrizione_listino = my_reader("ds_lst").ToString
                    .annotazioni = my_reader("ant").ToString
                    If IsNumeric(my_reader("fkctsn1")) Then
                        .fk_categoria_sian = my_reader("fkctsn1")
                    Else
                        .fk_categoria_sian = 0
                    End If
                    If IsNumeric(my_reader("fkorsn1")) Then
                        .fk_origine_sian = my_reader("fkorsn1")
                    Else
                        .fk_origine_sian = 0
                    End If
                    .descrizione_origine_specifica_sian = my_reader("fkorsp1").ToString
                    ' These SIAN flags come from the article row through art1. When the article
                    ' join finds nothing, the columns are null and each flag defaults to False.
                    If Not IsDBNull(my_reader("psp1")) Then
                        .prima_spremitura = my_reader("psp1")
                    Else
                        .prima_spremitura = False
                    End If
                    If Not IsDBNull(my_reader("ef1")) Then
                        .estratto_freddo = my_reader("ef1")
                    Else
                        .estratto_freddo = False
                    End If
                    If Not IsDBNull(my_reader("bio1")) Then
                        .biologico = my_reader("bio1")
                    Else
                        .biologico = False
                    End If
                    If Not IsDBNull(my_reader("ctz1")) Then
                        .conto_terzi = my_reader("ctz1")
                    Else
                        .conto_terzi = False
                    End If
                    If Not IsDBNull(my_reader("cvz1")) Then
                        .in_conversione = my_reader("cvz1")
                    Else
                        .in_conversione = False
                    End If
                    If IsNumeric(my_reader("fkcultv")) Then
                        .fk_cultivar = my_reader("fkcultv")
                    Else
                        .fk_cultivar = 0
                    End If
                    .descrizione_cultivar = my_reader("dsclt").ToString
                    If IsNumeric(my_reader("fkregstr")) Then
                        .fk_registro = my_reader("fkregstr")
                    Else
                        .fk_registro = 0
                    End If
                    .registro = my_reader("ds_reg").ToString
                    If IsNumeric(my_reader("fk_recipiente")) Then
                        .fk_recipiente = my_reader("fk_recipiente")
                    Else
                        .fk_recipiente = 0
                    End If
                    .descrizione_recipiente = my_reader("cdrec").ToString
                    .annata = my_reader("annata").ToString
                    .data_operazione = my_reader("data_operazione")
                    If IsNumeric(my_reader("fk_nomeclatore")) Then
                        .fk_nomeclatore = my_reader("fk_nomeclatore")
                    Else
                        .fk_nomeclatore = 0
                    End If
                    .descrizione_nomeclatore = my_reader("dsnom").ToString
                    If IsNumeric(my_reader("fk_recdest")) Then
                        .fk_rec_destinazione = my_reader("fk_recdest")
                    Else
                        .fk_rec_destinazione = 0
                    End If
                    .descrizione_recipiente_destinazione = my_reader("cdrecds").ToString
                    If IsNumeric(my_reader("fk_magazzino")) Then
                        .fk_magazzino = my_reader("fk_magazzino")
                    Else
                        .fk_magazzino = 0
                    End If
                    .descrizione_magazzino = my_reader("dsmag").ToString
                    If IsNumeric(my_reader("fk_magdest")) Then
                        .fk_idmagazzino_destinazione = my_reader("fk_magdest")
                    Else
                        .fk_idmagazzino_destinazione = 0
                    End If
                    .descrizione_magazzino_destinazione = my_reader("dsmagdest").ToString
                    If IsNumeric(my_reader("id_operazione_precedente")) Then
                        .id_operazione_precedente = my_reader("id_operazione_precedente")
                    Else
                        .id_operazione_precedente = 0
                    End If
                    If IsNumeric(my_reader("nop")) Then
                        .numero_operazione = my_reader("nop")
                    Else
                        .numero_operazione = 0
                    End If
                    If IsNumeric(my_reader("nopsian")) Then
                        .numero_operazioni_sian = my_reader("nopsian")
                    Else
                        .numero_operazioni_sian = 0
                    End If
                    If IsNumeric(my_reader("fkcommittente")) Then
                        .fkcommittente = my_reader("fkcommittente")
                    Else
                        .fkcommittente = 0
                    End If
                    .denominazione_committente = my_reader("denominazione_committente").ToString
                    .numero_documento = my_reader("ndoc").ToString
                    .lotto_carico = my_reader("lotto_carico").ToString
                    If IsNumeric(my_reader("fk_lotto_confezionato")) Then
                        .fk_lotto_confezionato = my_reader("fk_lotto_confezionato")
                    Else
                        .fk_lotto_confezionato = 0
                    End If
                    .codice_lotto = my_reader("cdltconf").ToString
                    If IsNumeric(my_reader("fk_lotto_confezionamento_dest")) Then
                        .fk_lotto_confezionamento_destinazione = my_reader("fk_lotto_confezionamento_dest")
                    Else
                        .fk_lotto_confezionamento_destinazione = 0
                    End If
                    .codice_lotto_dest = my_reader("cdltconfds").ToString
                    If IsNumeric(my_reader("fktipodoc")) Then
                        .fk_tipodocumento = my_reader("fktipodoc")
                    Else
                        .fk_tipodocumento = 0
                    End If
                    .descrizione_tipodocumento = my_reader("dstpdoc").ToString
                    ' cdsn and cdsndst are the SIAN ids of the source and destination warehouses,
                    ' from the mag3 and mag4 joins. They are 0 when the movement has no such
                    ' warehouse or the id is not numeric.
                    If IsNumeric(my_reader("cdsn")) Then
                        .codice_magazzino_sian = my_reader("cdsn")
                    Else
                        .codice_magazzino_sian = 0
                    End If
                    If IsNumeric(my_reader("cdsndst")) Then
                        .codice_magazzino_dest = my_reader("cdsndst")
                    Else
                        .codice_magazzino_dest = 0
                    End If
                    ' codice_sian comes from the second nomeclatore_sian join (nm1), while
                    ' descrizione_nomeclatore came from the first. Both joins follow the same
                    ' fk_nomeclatore, so they describe the same nomenclature row.
                    .codice_sian = my_reader("cdopsian").ToString
                    .codice_committente = my_reader("codice_committente").ToString
                    .prezzo_ivato = my_reader("ivato")
                    .pagato = my_reader("pagato")
                    .fatturato = my_reader("fatturato")
                    If IsNumeric(my_reader("fkfd")) Then
                        .fkfondo = my_reader("fkfd")
                    Else
                        .fkfondo = 0
                    End If
                    .descrizione_fondo = my_reader("fd").ToString
                    ' particella is read from the second fondi join (f2), which uses the same fkfd
                    ' as the f1 join that supplied the fondo description.
                    .particella = my_reader("prt").ToString
                    .molite = my_reader("molite")
                    .idlottorec = my_reader("idltrec").ToString
                    .idlottorecdest = my_reader("idltrecdest").ToString
                    If IsNumeric(my_reader("fkimballo")) Then
                        .fkimballo = my_reader("fkimballo")
                    Else
                        .fkimballo = 0
                    End If
                    .descrizione_imballo = my_reader("dsimb").ToString
                    If IsNumeric(my_reader("pdne")) Then
                        .pedane = my_reader("pdne")
                    Else
                        .pedane = 0
                    End If
                    If IsNumeric(my_reader("collitot")) Then
                        .colli_totali = my_reader("collitot")
                    Else
                        .colli_totali = 0
                    End If
                    .posizione = my_reader("poszn").ToString
                    .targa = my_reader("targa").ToString
                    .composizione = my_reader("composizione").ToString
                    .composizione_prima = my_reader("composizione_prima").ToString
                    .bilancia = my_reader("bilancia").ToString
                    If IsNumeric(my_reader("contatorebilancia")) Then
                        .numero_bilancia = my_reader("contatorebilancia")
                    Else
                        .numero_bilancia = 0
                    End If
                    .autofattura = my_reader("autofattura1")
                    .fattura = my_reader("fattura1")
                    .data_raccolta = my_reader("dataraccolta")
                    If IsNumeric(my_reader("qtamol")) Then
                        .qta_molita = my_reader("qtamol")
                    Else
                        .qta_molita = 0
                    End If
                    If IsNumeric(my_reader("qtadamol")) Then
                        .qta_da_molire = my_reader("qtadamol")
                    Else
                        .qta_da_molire = 0
                    End If
                    If IsNumeric(my_reader("qtaolio")) Then
                        .qta_olio = my_reader("qtaolio")
                    Else
                        .qta_olio = 0
                    End If
                    If IsNumeric(my_reader("qtasansa")) Then
                        .qta_sansa = my_reader("qtasansa")
                    Else
                        .qta_sansa = 0
                    End If
                    If IsNumeric(my_reader("qtaacqua")) Then
                        .qta_acqua = my_reader("qtaacqua")
                    Else
                        .qta_acqua = 0
                    End If
                    If IsNumeric(my_reader("fklinea")) Then
                        .fk_linea_lavorazione = my_reader("fklinea")
                    Else
                        .fk_linea_lavorazione = 0
                    End If
                    If IsNumeric(my_reader("collic")) Then
                        .colli_carico = my_reader("collic")
                    Else
                        .colli_carico = 0
                    End If
                    If IsNumeric(my_reader("collis")) Then
                        .colli_scarico = my_reader("collis")
                    Else
                        .colli_scarico = 0
                    End If
                    If IsNumeric(my_reader("fkfondipendenti")) Then
                        .fk_fondo_pendente = my_reader("fkfondipendenti")
                    Else
                        .fk_fondo_pendente = 0
                    End If
                    If IsNumeric(my_reader("fkrgfdpend")) Then
                        .fk_rigo_fondo_pendente = my_reader("fkrgfdpend")
                    Else
                        .fk_rigo_fondo_pendente = 0
                    End If
                    If IsNumeric(my_reader("idtracciamol")) Then
                        .id_traccia_molitura = my_reader("idtracciamol")
                    Else
                        .id_traccia_molitura = 0
                    End If
                    If IsNumeric(my_reader("resa_olio_1")) Then
                        .resa_olio = my_reader("resa_olio_1")
                    Else
                        .resa_olio = 0
                    End If
                    If IsNumeric(my_reader("resa_sansa_1")) Then
                        .resa_sansa = my_reader("resa_sansa_1")
                    Else
                        .resa_sansa = 0
                    End If
                    If IsNumeric(my_reader("resa_acqua_1")) Then
                        .resa_acqua = my_reader("resa_acqua_1")
                    Else
                        .resa_acqua = 0
                    End If
                    If IsNumeric(my_reader("idop_causale")) Then
                        .cod_operazione_causale = my_reader("idop_causale")
                    Else
                        .cod_operazione_causale = 0
                    End If
                    ' These three names come from linea_lavorazione and from the two articoli
                    ' joins hanging off the line's fksansa and fkacqua keys. They are empty when
                    ' the movement has no processing line.
                    .denominazione_line = my_reader("dslnlav").ToString
                    .denominazione_sansa_linea = my_reader("dssansalinea").ToString
                    .denominazione_acqua_linea = my_reader("dsacqualinea").ToString
                    .emette_ricevuta = my_reader("emricv")
                    .segna_come_vendita_tracciata = my_reader("vendittracc")
                    If IsNumeric(my_reader("fkrecmol")) Then
                        .fkrecipiente_per_molitura = my_reader("fkrecmol")
                    Else
                        .fkrecipiente_per_molitura = 0
                    End If
                    .esportasian = my_reader("esportasian")
                    If IsNumeric(my_reader("fktrasp11")) Then
                        .fk_trasportatore = my_reader("fktrasp11")
                    Else
                        .fk_trasportatore = 0
                    End If
                    ' The carrier name comes from the second anagrafica join (anag2) on fktrasp11,
                    ' which is separate from the movement's own party in anag1.
                    .descrizione_trasportatore = my_reader("trasp").ToString
                    .colore = my_reader("colore").ToString
                    .taglia = my_reader("taglia").ToString
                    .barcode = my_reader("barcode1").ToString
                    If IsNumeric(my_reader("fktracciaimb")) Then
                        .fktracciaimballi = my_reader("fktracciaimb")
                    Else
                        .fktracciaimballi = 0
                    End If
                    .confezionato = my_reader("confezionato")
                    If IsNumeric(my_reader("caricoimb")) Then
                        .carico_imballi = my_reader("caricoimb")
                    Else
                        .carico_imballi = 0
                    End If
                    If IsNumeric(my_reader("scaricoimb")) Then
                        .scarico_imballi = my_reader("scaricoimb")
                    Else
                        .scarico_imballi = 0
                    End If
                    ' For packaged movements the box counts are replaced with the packaging loads.
                    ' With caricoimb 12 and collic 3, the object ends with colli_carico 12. This
                    ' step must stay after carico_imballi and scarico_imballi are filled, because
                    ' it copies them.
                    If my_reader("confezionato") = True Then
                        .colli_carico = .carico_imballi
                        .colli_scarico = .scarico_imballi
                    End If
                    ' data_certificato is assigned only when IsDate accepts the value. Otherwise
                    ' it keeps the object's initial value, with no explicit default.
                    If IsDate(my_reader("datacert")) Then
                        .data_certificato = my_reader("datacert")
                    End If
                    .numero_certificato = my_reader("numerocert").ToString
                    .serie_collarini_dal = my_reader("coldal").ToString
                    .serie_collarini_al = my_reader("colal").ToString
                    If IsNumeric(my_reader("capctconf")) Then
                        .capacita_confezione = my_reader("capctconf")
                    Else
                        .capacita_confezione = 0
                    End If
                    .codice_uscita_operzione_da_magazzino = my_reader("codusc").ToString
                    .lottorecipiente = my_reader("lottorecipiente").ToString
                    ' Unless the caller requested the SIAN form through svilupposian, the
                    ' container label gets its lot appended. For example, descrizione_recipiente
                    ' R01 with lottorecipiente L5 becomes R01 : L5. Nothing is appended when
                    ' either part is empty, and the SIAN form keeps the bare container code.
                    If obj.svilupposian = False Then
                        If .descrizione_recipiente <> "" Then
                            If .lottorecipiente <> "" Then
                                .descrizione_recipiente += " : " + .lottorecipiente
                            End If
                        End If
                    End If
                End With
                ' Set only when a row was read; with no match the function returns Nothing.
                dettagli_magazzino_sian = dettagli_movimento_magazzino
                dettagli_movimento_magazzino = Nothing
            End If
            ' The reader is closed before the command is disposed, so the shared connection is
            ' free for the next detail call.
            my_reader.Close()
            my_reader = Nothing
            cmd_sian.Dispose()
            cmd_sian = Nothing
        Catch ex As Exception
            ' Releases only what was created, shows the error under a fixed title and forces the
            ' result to Nothing. It does this even if a filled object had already been assigned.
            If my_reader IsNot Nothing Then my_reader.Close()
            If cmd_sian IsNot Nothing Then cmd_sian.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            dettagli_magazzino_sian = Nothing
        End Try

        Return dettagli_magazzino_sian
    End Function
    ''' <summary>
    ''' Looks up one article by id_prodotto when positive, otherwise by barcode. It fills in
    ''' category, subcategory, unit, IVA, supplier, cultivar, register and SIAN category and origin
    ''' descriptions. The result is Nothing on no match or on error.
    ''' </summary>
    Public Function dettagli_articoli_sian(ByVal obj As tabella_articoli) As tabella_articoli
        Dim dettagli_articolo As tabella_articoli = Nothing
        Dim cmd_sian As OleDbCommand
        Dim my_reader As OleDbDataReader
        Try
            ' aliquote_iva is joined three times on the same fk_iva: AL1 for codice_iva, AL2 for
            ' the rate, AL3 for the description, all pointing at the same row. categorie_sian and
            ' origine_sian each supply a SIAN code (idsian, aliased idcodcatsian and idcodorsian)
            ' and a description.
            query = "SELECT id_prodotto,articoli.codice AS cdart,articoli.descrizione AS dsart,articoli.fk_categoria AS fk_cat,categorie.descrizione_categoria AS ds_cat,fk_sottocategoria,sottocategorie.descrizione_sottocategoria AS ds_sottocat,fk_um,unita_misura.descrizione_um AS ds_um,prezzo_acquisto_netto,prezzo_acquisto_ivato,articoli.fk_iva AS fk_iv,AL1.codice_iva AS cod_iva,fk_anagrafica,anagrafica.denominazione AS dn_anag,codice_fornitore,scorta_minima,riordino,barcode,annotazioni,AL2.iva AS iva,AL3.descrizione_iva AS ds_iva,blocca_prezzo,prezzo_netto_vendita,fk_idcatsian,fk_idorsian,dsorsp,psp,ef,bio,fkcultivar,cultivar.descrizione_cultivar AS ds_cultivar,fkregistro,registro_movimenti.descrizione_registro AS dsreg ,codlottoconf,ct,incv,artsian,pz1,pz2,pz3,pz4,pz5,pz6,pz7,pz8,pz9,iv1,iv2,iv3,iv4,iv5,iv6,iv7,iv8,iv9,dscmr,nmcl,peso,gczcash,predacqua,preddop,predbio,categorie_sian.idsian AS idcodcatsian,categorie_sian.descrizione AS ds_catsian,origine_sian.idsian AS idcodorsian,origine_sian.descrizione AS ds_orsian,pcolore,pscalarino,tiplst,pathart,f2,f3,f4,f5 " + _
"FROM ((((((((((articoli  LEFT JOIN categorie ON articoli.fk_categoria=categorie.id_categoria) LEFT JOIN sottocategorie ON articoli.fk_sottocategoria=sottocategorie.id_sottocategoria) LEFT JOIN unita_misura ON articoli.fk_um=unita_misura.id_um) LEFT JOIN" + _
    " aliquote_iva AS AL1 ON articoli.fk_iva=AL1.id_iva) LEFT JOIN anagrafica ON articoli.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN aliquote_iva AS AL2 ON articoli.fk_iva=AL2.id_iva) LEFT JOIN aliquote_iva AS AL3 ON articoli.fk_iva=AL3.id_iva) LEFT" + _
    " JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar) LEFT JOIN registro_movimenti ON articoli.fkregistro=registro_movimenti.id_registro) LEFT JOIN categorie_sian ON articoli.fk_idcatsian=categorie_sian.id) LEFT JOIN origine_sian ON articoli.fk_idorsian=origine_sian.id"

            ' A positive id takes precedence; with id 0 and a barcode, the lookup is by barcode.
            ' With neither, no filter is appended and the first article the provider returns is
            ' used.
            If obj.id_prodotto > 0 Then
                query += " WHERE id_prodotto=@id_prodotto"

            ElseIf obj.barcode <> "" Then
                query += " WHERE barcode=@barcode"
            End If

            cmd_sian = New OleDbCommand
            ' Uses the same id test as the WHERE choice. A positive id binds the id parameter; any
            ' other id binds the barcode value.
            If obj.id_prodotto > 0 Then
                aggiungi_parametro(cmd_sian, "@id_prodotto", OleDbType.Integer, obj.id_prodotto)
            Else
                aggiungi_parametro(cmd_sian, "@barcode", OleDbType.VarChar, obj.barcode)
            End If
            cmd_sian.Connection = ccn
            cmd_sian.CommandText = query
            my_reader = cmd_sian.ExecuteReader
            If my_reader.HasRows = True Then
                my_reader.Read()
                dettagli_articolo = New tabella_articoli
                With dettagli_articolo
                    ' The id, unit key, purchase prices, supplier key, stock levels, sale price
                    ' and the boolean flags below are read without a guard. A null in any of them
                    ' raises a conversion error, and the catch returns Nothing.
                    .id_prodotto = my_reader("id_prodotto")
                    .codice = my_reader("cdart").ToString
                    .descrizione = my_reader("dsart").ToString
                    If IsNumeric(my_reader("fk_cat")) Then
                        .fk_idcategoria = my_reader("fk_cat")
                    Else
                        .fk_idcategoria = 0
                    End If
                    .descrizione_categoria = my_reader("ds_cat").ToString
                    If IsNumeric(my_reader("fk_sottocategoria")) Then
                        .fk_idsottocategoria = my_reader("fk_sottocategoria")
                    Else
                        .fk_idsottocategoria = 0
                    End If
                    .descrizione_sottocategoria = my_reader("ds_sottocat").ToString
                    .fk_idum = my_reader("fk_um")
                    .descrizione_um = my_reader("ds_um").ToString
                    .prezzo_acquistonetto = my_reader("prezzo_acquisto_netto")
                    .prezzo_acquistoivato = my_reader("prezzo_acquisto_ivato")
                    If IsNumeric(my_reader("fk_iv")) Then
                        .fk_idiva = my_reader("fk_iv")
                    Else
                        .fk_idiva = 0
                    End If

                    .cod_iva = my_reader("cod_iva").ToString
                    .fk_idanagrafica = my_reader("fk_anagrafica")
                    .denominazione_anagrafica = my_reader("dn_anag").ToString
                    .codice_fornitore = my_reader("codice_fornitore").ToString
                    .scorta_minima = my_reader("scorta_minima")
                    .riordino = my_reader("riordino")
                    .barcode = my_reader("barcode").ToString
                    .annotazione = my_reader("annotazioni").ToString
                    If IsNumeric(my_reader("iva")) Then
                        .iva = my_reader("iva")
                    Else
                        .iva = 0
                    End If
                    .descrizione_iva = my_reader("ds_iva").ToString
                    .blocca_prezzo = my_reader("blocca_prezzo")
                    .prezzo_vendita_netto = my_reader("prezzo_netto_vendita")
                    If IsNumeric(my_reader("fk_idcatsian")) Then
                        .fk_categoria_sian = my_reader("fk_idcatsian")
                    Else
                        .fk_categoria_sian = 0
                    End If
                    .descrizione_categoria_sian = my_reader("ds_catsian").ToString
                    If IsNumeric(my_reader("fk_idorsian")) Then
                        .fk_origine_sian = my_reader("fk_idorsian")
                    Else
                        .fk_origine_sian = 0
                    End If
                    .descrizione_origine_sian = my_reader("ds_orsian").ToString
                    .descrizione_origine_specifica_sian = my_reader("dsorsp").ToString
                    .prima_spremitura = my_reader("psp")
                    .estratto_a_freddo = my_reader("ef")
                    .biologico = my_reader("bio")
                    .fk_cultivar = my_reader("fkcultivar")
                    .descrizione_cultivar = my_reader("ds_cultivar").ToString
                    .fkregistro = my_reader("fkregistro")
                    .descrizione_registro = my_reader("dsreg").ToString
                    .codice_lotto = my_reader("codlottoconf").ToString
                    .conto_terzi = my_reader("ct")
                    .in_conversione = my_reader("incv")
                    .sian = my_reader("artsian")
                    ' The nine price levels pz1 to pz9 each default to 0 when null or non-numeric.
                    ' Their matching ivato flags iv1 to iv9 are read unguarded.
                    If IsNumeric(my_reader("pz1")) Then
                        .prezzo1 = my_reader("pz1")
                    Else
                        .prezzo1 = 0
                    End If
                    If IsNumeric(my_reader("pz2")) Then
                        .prezzo2 = my_reader("pz2")
                    Else
                        .prezzo2 = 0
                    End If
                    If IsNumeric(my_reader("pz3")) Then
                        .prezzo3 = my_reader("pz3")
                    Else
                        .prezzo3 = 0
                    End If
                    If IsNumeric(my_reader("pz4")) Then
                        .prezzo4 = my_reader("pz4")
                    Else
                        .prezzo4 = 0
                    End If
                    If IsNumeric(my_reader("pz5")) Then
                        .prezzo5 = my_reader("pz5")
                    Else
                        .prezzo5 = 0
                    End If
                    If IsNumeric(my_reader("pz6")) Then
                        .prezzo6 = my_reader("pz6")
                    Else
                        .prezzo6 = 0
                    End If
                    If IsNumeric(my_reader("pz7")) Then
                        .prezzo7 = my_reader("pz7")
                    Else
                        .prezzo7 = 0
                    End If
                    If IsNumeric(my_reader("pz8")) Then
                        .prezzo8 = my_reader("pz8")
                    Else
                        .prezzo8 = 0
                    End If
                    If IsNumeric(my_reader("pz9")) Then
                        .prezzo9 = my_reader("pz9")
                    Else
                        .prezzo9 = 0
                    End If
                    .ivato_1 = my_reader("iv1")
                    .ivato_2 = my_reader("iv2")
                    .ivato_3 = my_reader("iv3")
                    .ivato_4 = my_reader("iv4")
                    .ivato_5 = my_reader("iv5")
                    .ivato_6 = my_reader("iv6")
                    .ivato_7 = my_reader("iv7")
                    .ivato_8 = my_reader("iv8")
                    .ivato_9 = my_reader("iv9")
                    .descrizione_cmr = my_reader("dscmr").ToString
                    .nomeclatura = my_reader("nmcl").ToString
                    If IsNumeric(my_reader("peso")) Then
                        .peso = my_reader("peso")
                    Else
                        .peso = 0
                    End If
                    If IsNumeric(my_reader("gczcash")) Then
                        .giacenza_cash = my_reader("gczcash")
                    Else
                        .giacenza_cash = 0
                    End If
                    .pred_acqua = my_reader("predacqua")
                    .pred_dop = my_reader("preddop")
                    .pred_bio = my_reader("predbio")
                    ' These are the SIAN codes from the categorie_sian and origine_sian joins,
                    ' separate from the local keys fk_categoria_sian and fk_origine_sian set
                    ' above. They become 0 when the article has no SIAN category or origin.
                    If IsNumeric(my_reader("idcodcatsian")) Then
                        .codice_categoria_sian = my_reader("idcodcatsian")
                    Else
                        .codice_categoria_sian = 0
                    End If
                    If IsNumeric(my_reader("idcodorsian")) Then
                        .codice_origine_sian = my_reader("idcodorsian")
                    Else
                        .codice_origine_sian = 0
                    End If
                    .colore = my_reader("pcolore").ToString
                    .scalarino = my_reader("pscalarino").ToString
                    .tipo_listino = my_reader("tiplst").ToString
                    .path_articolo = my_reader("pathart").ToString
                    .f2 = my_reader("f2")
                    .f3 = my_reader("f3")
                    .f4 = my_reader("f4")
                    .f5 = my_reader("f5")
                End With
                dettagli_articoli_sian = dettagli_articolo
                dettagli_articolo = Nothing
            End If
            ' Closing the reader before disposing the command leaves the shared connection ready
            ' for another command.
            my_reader.Close()
            my_reader = Nothing
            cmd_sian.Dispose()
            cmd_sian = Nothing
        Catch ex As Exception
            ' Shows the error and returns Nothing, the same value a miss produces, so callers
            ' cannot tell the two apart.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            dettagli_articoli_sian = Nothing
        End Try

        Return dettagli_articoli_sian
    End Function
    ''' <summary>
    ''' Reads one registro_movimenti row by id_registro and copies its unit plus the container, lot,
    ''' olive, sansa and default flags. Those five flag columns are read without a null guard. The
    ''' result is Nothing on no match or on error.
    ''' </summary>
    Public Function dettagli_registro_movimenti_sian(ByVal obj As tabella_registro_movimenti) As tabella_registro_movimenti
        Dim dettaglio_registro_movimenti As tabella_registro_movimenti = Nothing
        Dim cmd_sian As OleDbCommand
        Dim my_reader As OleDbDataReader
        Try
            ' There is no join and no fallback key: the passed id_registro alone decides the row.
            query = "SELECT id_registro,descrizione_registro,usoum,rec,conf,olive,sansa,predr FROM registro_movimenti " + _
            " WHERE id_registro=@id_registro"
            cmd_sian = New OleDbCommand
            aggiungi_parametro(cmd_sian, "@id_registro", OleDbType.Integer, obj.id_registro)
            cmd_sian.Connection = ccn
            cmd_sian.CommandText = query
            my_reader = cmd_sian.ExecuteReader
            ' HasRows guards the single Read, so an unknown id skips the mapping and leaves the
            ' result Nothing.
            If my_reader.HasRows Then
                my_reader.Read()
                dettaglio_registro_movimenti = New tabella_registro_movimenti
                With dettaglio_registro_movimenti
                    .id_registro = my_reader("id_registro")
                    .descrizione = my_reader("descrizione_registro").ToString
                    .um = my_reader("usoum").ToString
                    .recipienti = my_reader("rec")
                    .lotto_confezionamento = my_reader("conf")
                    .olive = my_reader("olive")
                    .sansa = my_reader("sansa")
                    .predefinito = my_reader("predr")
                End With
                dettagli_registro_movimenti_sian = dettaglio_registro_movimenti
                dettaglio_registro_movimenti = Nothing
            End If
            ' The reader is closed and the command disposed only on this success path.
            my_reader.Close()
            my_reader = Nothing
            cmd_sian.Dispose()
            cmd_sian = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_registro_movimenti_sian = Nothing
        End Try

        Return dettagli_registro_movimenti_sian
    End Function
    ''' <summary>
    ''' Reads one origine_specifica_sian row by id. id_sian becomes 0 when the SIAN code is null or
    ''' not numeric. The result is Nothing on no match or on error.
    ''' </summary>
    Public Function dettagli_origine_specifica_sian(ByVal obj As tabella_origine_specifica_sian) As tabella_origine_specifica_sian
        Dim dettaglio_origine_specifica As tabella_origine_specifica_sian = Nothing
        Dim cmd_sian As OleDbCommand
        Dim my_reader As OleDbDataReader
        Try
            query = "SELECT id,descrizione,idsian FROM origine_specifica_sian " + _
            " WHERE id=@id"
            cmd_sian = New OleDbCommand
            ' The single placeholder takes the object's id_origine_specifica. The row found then
            ' overwrites that same property with the stored id.
            aggiungi_parametro(cmd_sian, "@id", OleDbType.Integer, obj.id_origine_specifica)
            cmd_sian.Connection = ccn
            cmd_sian.CommandText = query
            my_reader = cmd_sian.ExecuteReader
            If my_reader.HasRows Then
                my_reader.Read()
                dettaglio_origine_specifica = New tabella_origine_specifica_sian
                With dettaglio_origine_specifica
                    .id_origine_specifica = my_reader("id")
                    .descrizione_origine_specifica = my_reader("descrizione").ToString
                    If IsNumeric(my_reader("idsian")) Then
                        .id_sian = my_reader("idsian")
                    Else
                        .id_sian = 0
                    End If
                End With
                dettagli_origine_specifica_sian = dettaglio_origine_specifica
                dettaglio_origine_specifica = Nothing
            End If
            my_reader.Close()
            my_reader = Nothing
            cmd_sian.Dispose()
            cmd_sian = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_origine_specifica_sian = Nothing
        End Try

        Return dettagli_origine_specifica_sian
    End Function
    ''' <summary>
    ''' Reads one azienda row by id_azienda: the company's identity data, SIAN and
    ''' electronic-invoice settings, file paths, numbering and display options. The result is
    ''' Nothing on no match or on error.
    ''' </summary>
    Public Function dettagli_aziendasian(ByVal obj As tabella_azienda) As tabella_azienda
        Dim dettagli_azienda As tabella_azienda = Nothing
        Dim cmd_sian As OleDbCommand
        Dim my_reader As OleDbDataReader
        Try
            query = "SELECT id_azienda,denominazione,indirizzo,cap,citta,prov,partita_iva," + _
            "codice_fiscale,telefono,fax,email,sito_web,cellulare,sottointestazione,rea,nome_immagine,immagine,commerciante,confezionatore,frantoiano,decimali,prezzo_ivato," + _
            "pesopedana,pathsian,ussian,passian,decimali_qta,formcod,cartaint,bndo,rgfisc,nmfe,pivafe,pcffe,ppecfe,puserfe,ppassfe,ntfsp,ltdoc,dnfe,indfe,capfe,citfe,provfe,tprt,cspgrt,pathordini" + _
            ",solologo,provd,dsctgc,utilecedi,miocod,usacontsian,ncontsian,dscmr1,lgpz,visbarcode,cciaa,attvorar,pathesian,lfe,annatalav,pathartcond" + _
        ",prezzomolitura,lavoralottirec" + _
            " FROM azienda " + _
            " WHERE id_azienda=@id_azienda"
            cmd_sian = New OleDbCommand
            aggiungi_parametro(cmd_sian, "@id_azienda", OleDbType.Integer, obj.id_azienda)
            cmd_sian.Connection = ccn
            cmd_sian.CommandText = query
            my_reader = cmd_sian.ExecuteReader
            If my_reader.HasRows Then
                my_reader.Read()
                dettagli_azienda = New tabella_azienda
                With dettagli_azienda
                    .id_azienda = my_reader("id_azienda")
                    .denominazione = my_reader("denominazione").ToString
                    .indirizzo = my_reader("indirizzo").ToString
                    .cap = my_reader("cap").ToString
                    .citta = my_reader("citta").ToString
                    .prov = my_reader("prov").ToString
                    .partita_iva = my_reader("partita_iva").ToString
                    .codice_fiscale = my_reader("codice_fiscale").ToString
                    .telefono = my_reader("telefono").ToString
                    .fax = my_reader("fax").ToString
                    .email = my_reader("email").ToString
                    .sito_web = my_reader("sito_web").ToString
                    .cellulare = my_reader("cellulare").ToString
                    .sottointestazione = my_reader("sottointestazione").ToString
                    .rea = my_reader("rea").ToString
                    .nome_immagine = my_reader("nome_immagine").ToString
                    .notifica_spedizione = my_reader("ntfsp").ToString
                    ' commerciante, confezionatore, frantoiano and the other boolean settings
                    ' below are read without a null guard. A null sends control to the catch and
                    ' the method returns Nothing.
                    .commerciante = my_reader("commerciante")
                    .confezionatore = my_reader("confezionatore")
                    .frantoiano = my_reader("frantoiano")
                    ' Defaults differ by field. Price decimals fall back to 2, while quantity
                    ' decimals, pallet weight, invoice numbering, cedi margin and milling price
                    ' fall back to 0. A null decimali gives 2, while a stored 3 is kept.
                    If Not IsNumeric(my_reader("decimali")) Then
                        .decimali = 2
                    Else
                        .decimali = my_reader("decimali")
                    End If

                    If Not IsNumeric(my_reader("decimali_qta")) Then
                        .decimali_qta = 0
                    Else
                        .decimali_qta = my_reader("decimali_qta")
                    End If
                    .usa_prezzo_ivato = my_reader("prezzo_ivato")
                    If Not IsNumeric(my_reader("pesopedana")) Then
                        .peso_pedane = 0
                    Else
                        .peso_pedane = my_reader("pesopedana")
                    End If
                    ' SIAN and electronic-invoice user names, passwords and paths are copied as
                    ' stored text, and a null becomes an empty string. Code that tests these for
                    ' emptiness sees null and blank alike.
                    .pathsian = my_reader("pathsian").ToString
                    .usersian = my_reader("ussian").ToString
                    .passwordsian = my_reader("passian").ToString
                    .formato_codice = my_reader("formcod").ToString
                    .carta_intestasta = my_reader("cartaint")
                    .bndo = my_reader("bndo").ToString
                    .regime_fiscale = my_reader("rgfisc").ToString
                    If IsNumeric(my_reader("nmfe")) Then
                        .numerazione_fattura_elettronica = my_reader("nmfe")
                    Else
                        .numerazione_fattura_elettronica = 0
                    End If
                    .partita_iva_fattura_elettronica = my_reader("pivafe").ToString
                    .codice_fiscale_fattura_elettronica = my_reader("pcffe").ToString
                    .pec_fattura_eletronica = my_reader("ppecfe").ToString
                    .user_fattura_elettronica = my_reader("puserfe").ToString
                    .password_fattura_elettronica = my_reader("ppassfe").ToString
                    .lettera_documenti = my_reader("ltdoc").ToString
                    .den_fattura_elettronica = my_reader("dnfe").ToString
                    .ind_fattura_elettronica = my_reader("indfe").ToString
                    .cap_fattura_elettronica = my_reader("capfe").ToString
                    .cit_fattura_elettronica = my_reader("citfe").ToString
                    .prov_fattura_elettronica = my_reader("provfe").ToString
                    .tipo_ritenuta = my_reader("tprt").ToString
                    .causale_pagamento_ritenuta = my_reader("cspgrt").ToString
                    .path_ordini = my_reader("pathordini").ToString
                    .usa_solo_logo = my_reader("solologo")
                    .provider_ordine = my_reader("provd").ToString
                    .disattiva_controllo_giacenze = my_reader("dsctgc")
                    If IsNumeric(my_reader("utilecedi")) Then
                        .utile_cedi = my_reader("utilecedi")
                    Else
                        .utile_cedi = 0
                    End If
                    .mio_codice_univoco = my_reader("miocod").ToString
                    .contatore_sian = my_reader("usacontsian")
                    .numero_contatore_sian = my_reader("ncontsian").ToString
                    .descrizione_cmr = my_reader("dscmr1").ToString
                    .luogo_di_partenza = my_reader("lgpz").ToString
                    .visualizza_barcode_lotti = my_reader("visbarcode")
                    .CCIAA = my_reader("cciaa").ToString
                    .attiva_orario = my_reader("attvorar")
                    .path_esporta_sian = my_reader("pathesian").ToString
                    .lettera_numero_fattura_elettronica = my_reader("lfe").ToString
                    .annata_lavorazione = my_reader("annatalav").ToString
                    .patharticoli = my_reader("pathartcond").ToString
                    If IsNumeric(my_reader("prezzomolitura")) Then
                        .costomolitura = my_reader("prezzomolitura")
                    Else
                        .costomolitura = 0
                    End If
                    .lavora_lotti_recipiente = my_reader("lavoralottirec")
                End With
                dettagli_aziendasian = dettagli_azienda
                dettagli_azienda = Nothing
            End If
            ' Releasing the reader here frees the shared connection for the caller's next query.
            my_reader.Close()
            my_reader = Nothing
            cmd_sian.Dispose()
            cmd_sian = Nothing

        Catch ex As Exception
            ' The error title names the company record. The caller receives Nothing, the same as
            ' for an id with no row.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record Azienda")
            dettagli_aziendasian = Nothing
        End Try

        Return dettagli_aziendasian
    End Function
End Class
