Imports System.Data.OleDb
''' <summary>
''' Data access for document lines (righe_documenti) and the warehouse entries (magazzino) derived
''' from them. Every method except elenco_posizioni opens its own connection from the constructor's
''' string. Most errors are shown in a message box and turned into a default return value instead of
''' being rethrown.
''' </summary>
Public Class manager_tabella_righe_documenti

    ''' <summary>
    ''' query is shared by all methods and overwritten by each call, so one instance must not run
    ''' two methods at the same time.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Set once by the constructor and read by every method that opens its own connection.
    ''' elenco_posizioni, saldoprima and saldoprimaqta never read it, because they run on a
    ''' connection passed in by the caller.
    ''' </summary>
    Dim stringa_di_connesione As String
    ''' <summary>
    ''' Only the string is stored. No connection is opened here, so a wrong connection string
    ''' surfaces at the first cn.Open inside whichever method runs first, not when the instance is
    ''' built.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Returns the absolute gap between two counts. The first is document lines of
    ''' warehouse-relevant types (tipi_documenti.magazzino true) that are not annotations and carry
    ''' an article. The second is warehouse entries linked to a document line with an article. 0
    ''' means the counts agree, and 0 is also returned when a query fails.
    ''' </summary>
    Public Function log_documenti_articoli() As Integer
        ' Starts at 0 so that the Catch path, which never assigns it, also returns 0.
        Dim _risultato As Integer = 0
        ' A fresh connection for each call, closed again before returning on both the normal path
        ' and the Catch path.
        Dim cn As OleDbConnection = New OleDbConnection()
        cn.ConnectionString = stringa_di_connesione
        ' The connection is opened outside the Try, so a failure to open reaches the caller
        ' instead of the message box.
        cn.Open()
        Try

            Dim cmdcaricocalcolato As OleDbCommand = New OleDbCommand()
            cmdcaricocalcolato.Connection = cn
            ' Lines are matched to their header on both id_testata and anno, so the same
            ' id_testata in two years belongs to two different headers. The INNER JOINs drop lines
            ' whose header or document type row is missing. Unlike sistema_magazzino, neither this
            ' count nor the one below looks at testata_documenti.blmag or
            ' magazzino.bloccaeliminazione.
            query = "SELECT COUNT(id_riga) FROM (righe_documenti INNER JOIN testata_documenti ON testata_documenti.id_testata=righe_documenti.fk_testata AND testata_documenti.anno=righe_documenti.anno) INNER JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento WHERE tipi_documenti.magazzino=true AND annota=False AND fk_articolo>0 "
            cmdcaricocalcolato.CommandText = query
            ' COUNT never returns NULL, so the implicit Object to Integer conversion always
            ' receives a number.
            Dim _righe As Integer = cmdcaricocalcolato.ExecuteScalar
            ' Commands are released only by dropping the reference. The connection stays open for
            ' the second count.
            cmdcaricocalcolato = Nothing
            Dim cmdcalcolomagazzino As OleDbCommand = New OleDbCommand()
            cmdcalcolomagazzino.Connection = cn
            ' Entries are counted by their own key columns alone, with no join back to
            ' righe_documenti. An entry whose line no longer exists still counts, and several
            ' entries for one line count separately. Example: 117 entries of existing lines plus 3
            ' entries of removed lines, against 120 lines, gives 0.
            query = "SELECT COUNT(id_magazzino) FROM magazzino WHERE fk_testata_documento > 0 AND fk_articolo>0 AND fk_rigo_documento <>0"
            cmdcalcolomagazzino.CommandText = query
            ' COUNT yields a number even on an empty table, so an empty magazzino gives 0 here and
            ' the gap equals the line count.
            Dim _righecarico As Integer = cmdcalcolomagazzino.ExecuteScalar
            cmdcalcolomagazzino = Nothing
            ' The sign is dropped, so 120 lines against 118 entries and 118 lines against 120
            ' entries both give 2.
            Dim _differenza As Integer = _righe - _righecarico
            ' The connection is closed before the sign is dropped. Nothing after this point
            ' touches the database.
            cn.Close()
            cn = Nothing
            If _differenza < 0 Then
                _differenza = _differenza * -1
            End If
            _risultato = _differenza

        Catch ex As Exception
            ' Reached when either count fails. cn is still open here, because the normal path sets
            ' it to Nothing only after both queries have succeeded.
            cn.Close()
            cn = Nothing
            ' The caller then receives 0, the same value as a perfect match, so the return value
            ' alone cannot tell an error from agreement.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return _risultato
    End Function
    ''' <summary>
    ''' Same comparison as log_documenti_articoli, but for packaging-only lines (fk_tipoimballo &gt;
    ''' 0, fk_articolo = 0) and their entries with fkimballo &gt; 0.
    ''' </summary>
    Public Function log_documenti_imballi() As Integer
        Dim _risultato As Integer = 0
        Dim cn As OleDbConnection = New OleDbConnection()
        cn.ConnectionString = stringa_di_connesione
        ' Opened outside the Try, as in log_documenti_articoli, so a failure to open is thrown to
        ' the caller instead of being shown.
        cn.Open()
        Try

            Dim cmdcaricocalcolato As OleDbCommand = New OleDbCommand()
            cmdcaricocalcolato.Connection = cn
            ' fk_articolo=0 makes this count the complement of log_documenti_articoli. A line
            ' carrying both an article and a packaging type is counted there and not here, so the
            ' two gaps never include the same line.
            query = "SELECT COUNT(id_riga) FROM (righe_documenti INNER JOIN testata_documenti ON testata_documenti.id_testata=righe_documenti.fk_testata AND testata_documenti.anno=righe_documenti.anno) INNER JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento WHERE tipi_documenti.magazzino=true AND annota=False AND fk_tipoimballo>0 AND fk_articolo=0"
            cmdcaricocalcolato.CommandText = query
            Dim _righe As Integer = cmdcaricocalcolato.ExecuteScalar
            cmdcaricocalcolato = Nothing
            Dim cmdcalcolomagazzino As OleDbCommand = New OleDbCommand()
            cmdcalcolomagazzino.Connection = cn
            ' sistema_magazzino also writes fkimballo from the line's fk_tipoimballo for article
            ' lines. The fk_articolo=0 condition keeps those article entries out of this count.
            query = "SELECT COUNT(id_magazzino) FROM magazzino WHERE fk_testata_documento > 0 AND fkimballo>0 AND fk_articolo=0 AND fk_rigo_documento <>0"
            cmdcalcolomagazzino.CommandText = query
            Dim _righecarico As Integer = cmdcalcolomagazzino.ExecuteScalar
            cmdcalcolomagazzino = Nothing
            ' Example: 40 packaging lines against 37 packaging entries gives 3, and 37 lines
            ' against 40 entries also gives 3 once the sign is dropped below.
            Dim _differenza As Integer = _righe - _righecarico
            cn.Close()
            cn = Nothing
            If _differenza < 0 Then
                _differenza = _differenza * -1
            End If
            _risultato = _differenza

        Catch ex As Exception
            ' Same error path as log_documenti_articoli: close, message, and a return value of 0.
            cn.Close()
            cn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return _risultato
    End Function

    ''' <summary>
    ''' Rebuilds the document-derived warehouse entries in one transaction. It deletes them,
    ''' reinserts one entry per article line, then one per packaging-only line, then saves the id
    ''' counter. Any error rolls everything back, so the delete never stands without the
    ''' reinsertion. Returns True only after the commit.
    ''' </summary>
    Public Function sistema_magazzino() As Boolean
        ' Stays False unless the commit succeeds. The Catch also sets it to False explicitly.
        Dim blReturn As Boolean = False
        Dim cn As New OleDbConnection()
        cn.ConnectionString = stringa_di_connesione
        ' Opened before the Try, so an unreachable database is thrown to the caller and no message
        ' box appears.
        cn.Open()
        Dim objTransaction As OleDbTransaction = Nothing

        Try
            ' Only entries tied to a document line are removed. Rows with fk_testata_documento 0
            ' or fk_rigo_documento 0 are kept, and so are rows with bloccaeliminazione set.
            query = " DELETE FROM magazzino WHERE fk_testata_documento >0 AND fk_rigo_documento <>0 and bloccaeliminazione=false"

            ' ADO.NET requires every command on a connection with a pending local transaction to
            ' carry that transaction in its Transaction property. That is why each command below
            ' sets it; a command without it would fail when executed.
            objTransaction = cn.BeginTransaction()

            Dim cmddelete As New OleDbCommand()
            cmddelete.Connection = cn
            cmddelete.CommandText = query
            cmddelete.Transaction = objTransaction
            ' Runs before the counter is read, so the reinserted entries take their ids from
            ' counter row 30, not from the rows just removed. Entries kept because of
            ' bloccaeliminazione keep their ids and remain beside the new ones.
            cmddelete.ExecuteNonQuery()
            cmddelete = Nothing


            ' The LEFT JOINs keep lines that have no recipient, nomenclature, lot or pallet. Their
            ' lookup columns come back as DBNull and are read through ToString. The INNER JOINs
            ' drop lines whose header or document type cannot be found. Headers with blmag set are
            ' skipped.
            query = "SELECT id_riga,fk_testata,codice_articolo,descrizione_articolo,um,qta,prezzo_netto,sconto,importo_netto,iva,importo_ivato,righe_documenti.fk_articolo AS fkart,codlotto,peso_lordo,fk_tipoimballo,descrizione_imballo,righe_documenti.anno AS an,colli,peso_netto,fk_iva,cod_iva,descrizione_iva,imposta,fk_recipiente,recipienti.codice AS cdrec,annota,annata,righe_documenti.fkregistro AS fkrg,fknomeclatore,nomeclatore_sian.codice_nom AS cdnom,fklottoconf,lotti.codice_lotto AS cdlt,pedane,colli1,contcolli,pzacq,utile_rigo,note_rigo,pzord,utileperc_rigo,impnettoacq,psntcas,pslrdcas,pos1,targa1,rigoddt,testataddt,annoddt,ltrec,fkped,pedane.ds_pedane AS dsped,testata_documenti.anno AS andc,testata_documenti.allega AS evs,testata_documenti.pagato AS pgt,testata_documenti.fktestatafd AS fd,testata_documenti.fk_magazzino AS fkmg,testata_documenti.data_documento AS dtdc11,testata_documenti.numero_documento AS ndc11,testata_documenti.lettera AS lett11,tipi_documenti.carico AS cr,testata_documenti.fk_anagrafica AS fkanag1,tipi_documenti.scarico AS sr,tipi_documenti.id_tipodoc AS iddoc,barcode,pclr,ptgl,confezionatorg,fksottoimballo FROM ((((( righe_documenti  LEFT JOIN recipienti ON righe_documenti.fk_recipiente=recipienti.idrecipiente) LEFT JOIN nomeclatore_sian ON righe_documenti.fknomeclatore=nomeclatore_sian.id_nomeclatore) LEFT JOIN lotti ON righe_documenti.fklottoconf=lotti.idlotto) LEFT JOIN pedane ON righe_documenti.fkped=pedane.id_pedane) INNER JOIN testata_documenti ON testata_documenti.id_testata=righe_documenti.fk_testata AND testata_documenti.anno=righe_documenti.anno) INNER JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento WHERE tipi_documenti.magazzino=true AND annota=False AND righe_documenti.fk_articolo >0 AND testata_documenti.blmag=false"
            ' This reader drives the article pass. Each row produces exactly one INSERT into
            ' magazzino, in the order the provider returns the rows, and that order also decides
            ' which id each entry receives.
            Dim cmdrighe As New OleDbCommand
            cmdrighe.Connection = cn
            cmdrighe.CommandText = query
            cmdrighe.Transaction = objTransaction
            ' This reader stays open while the inserts below run on the same connection and
            ' transaction. The provider must therefore accept a new command while a reader is
            ' active.
            Dim rd As OleDbDataReader = cmdrighe.ExecuteReader()
            cmdrighe.Dispose()
            cmdrighe = Nothing

            Dim cmdcarico As New OleDbCommand
            ' Counter row 30 holds the last id handed out. It is read inside the transaction after
            ' the DELETE and rewritten only at the end, so both passes share one running value.
            ' Example: a stored 500 with three article lines and two packaging-only lines gives
            ' ids 501 to 505 and stores 505.
            query = "SELECT numeroindice FROM indici WHERE idindice=30"
            cmdcarico.Connection = cn
            cmdcarico.CommandText = query
            cmdcarico.Transaction = objTransaction
            ' If the counter row is missing, ExecuteScalar returns Nothing, which converts to 0.
            ' Ids then start at 1, and the final UPDATE changes no row.
            Dim _carico As Integer = cmdcarico.ExecuteScalar()
            cmdcarico.Dispose()
            cmdcarico = Nothing
            ' With no article lines the insert loop is skipped, but the reader is still closed
            ' afterwards and the packaging pass still runs.
            If rd.HasRows Then
                Dim lst_record As New List(Of tabella_righe_documenti)
                Do While rd.Read()
                    ' One object per reader row. It only carries values into the INSERT
                    ' parameters, and nothing is kept once the row is written.
                    Dim obji As New tabella_righe_documenti()
                    With obji
                        ' pagato and evaso come from the header, so every entry of one document
                        ' gets the same two flags, written to pagato and fatturato.
                        .pagato = rd("pgt")
                        .evaso = rd("evs")
                        ' fktestatafd may be NULL. IsNumeric of DBNull is False, so
                        ' fondo_provenienza falls back to 0 and fkfd is written as 0.
                        If IsNumeric(rd("fd")) Then
                            .fondo_provenienza = rd("fd")
                        Else
                            .fondo_provenienza = 0
                        End If
                        ' anno is assigned twice, first from the header here and again further
                        ' down from the line. The INNER JOIN already requires both to be equal, so
                        ' the second assignment leaves the value unchanged.
                        .anno = rd("andc")
                        .id_riga = rd("id_riga")
                        .fk_testata = rd("fk_testata")
                        ' The header date feeds data and data_operazione of the entry, and dataop1
                        ' in text form.
                        .data = rd("dtdc11")
                        .numero = rd("ndc11")
                        ' ToString turns a NULL letter into an empty string, which later keeps the
                        ' slash out of the document number.
                        .lettera = rd("lett11").ToString
                        .codice_articolo = rd("codice_articolo").ToString()
                        .descrizione_articolo = rd("descrizione_articolo").ToString()
                        .um = rd("um").ToString()
                        ' Fields assigned straight from the reader throw on DBNull, which rolls
                        ' back the whole rebuild. Only the fields guarded with IsNumeric fall back
                        ' to 0.
                        .qta = rd("qta")
                        .prezzo_netto = rd("prezzo_netto")
                        .sconto = rd("sconto").ToString()
                        .importo_netto = rd("importo_netto")
                        .iva = rd("iva")
                        .importo_ivato = rd("importo_ivato")
                        .fk_articolo = rd("fkart")
                        ' codice_lotto comes from the lot record linked through fklottoconf
                        ' (lotti.codice_lotto), not from the line's own codlotto column, which is
                        ' selected but not read here. A line without a linked lot gets an empty
                        ' cod_lotto.
                        .codice_lotto = rd("cdlt").ToString()
                        .peso_lordo = rd("peso_lordo")
                        ' fk_tipoimballo is copied for article lines as well, so an article entry
                        ' can carry a packaging id in fkimballo.
                        .fk_imballo = rd("fk_tipoimballo")
                        .descrizione_imballo = rd("descrizione_imballo").ToString()
                        .anno = rd("an")
                        .colli = rd("colli")
                        .peso_netto = rd("peso_netto")
                        .fk_iva = rd("fk_iva")
                        .codice_iva = rd("cod_iva").ToString()
                        .descrizione_iva = rd("descrizione_iva").ToString()
                        .imposta = rd("imposta")
                        .fk_recipiente = rd("fk_recipiente")
                        .descrizione_recipiente = rd("cdrec").ToString()
                        ' The annotation flag is always False here, because the WHERE clause
                        ' already excludes annotation lines.
                        .note = rd("annota")
                        .annata = rd("annata").ToString()
                        .fkregistro = rd("fkrg")
                        .codice_nomeclatore = rd("cdnom").ToString()
                        .fk_nomeclatore = rd("fknomeclatore")
                        .fk_lotto_confezionato = rd("fklottoconf")
                        ' From here on, most optional numeric columns go through IsNumeric, so a
                        ' NULL becomes 0 instead of stopping the rebuild.
                        If IsNumeric(rd("pedane")) Then
                            .pedane = rd("pedane")
                        Else
                            .pedane = 0
                        End If
                        If IsNumeric(rd("colli1")) Then
                            .colli1 = rd("colli1")
                        Else
                            .colli1 = 0
                        End If
                        .conteggio_acolli = rd("contcolli")
                        ' fkanag1 here is the alias of testata_documenti.fk_anagrafica in the
                        ' SELECT, so the entry gets the header's party, not the line's own fkanag1
                        ' column.
                        .fk_anagrafica = rd("fkanag1")
                        If IsNumeric(rd("pzacq")) Then
                            .prezzo_acquisto = rd("pzacq")
                        Else
                            .prezzo_acquisto = 0
                        End If
                        If IsNumeric(rd("utile_rigo")) Then
                            .utile_rigo = rd("utile_rigo")
                        Else
                            .utile_rigo = 0
                        End If
                        .note_rigo = rd("note_rigo").ToString()
                        If IsNumeric(rd("pzord")) Then
                            .prezzo_ordine = rd("pzord")
                        Else
                            .prezzo_ordine = 0
                        End If
                        If IsNumeric(rd("utileperc_rigo")) Then
                            ' CInt rounds half to even, so 12.5 becomes 12 and 13.5 becomes 14.
                            ' The fractional part of the percentage is lost either way.
                            .utile_percentuale = CInt(rd("utileperc_rigo"))
                        Else
                            .utile_percentuale = 0
                        End If
                        If IsNumeric(rd("impnettoacq")) Then
                            .importo_netto_acquisto = rd("impnettoacq")
                        Else
                            .importo_netto_acquisto = 0
                        End If
                        If IsNumeric(rd("psntcas")) Then
                            .peso_netto_cassetta = rd("psntcas")
                        Else
                            .peso_netto_cassetta = 0
                        End If
                        If IsNumeric(rd("pslrdcas")) Then
                            .peso_lordo_cassetta = rd("pslrdcas")
                        Else
                            .peso_lordo_cassetta = 0
                        End If
                        .posizione = rd("pos1").ToString
                        .targa = rd("targa1").ToString
                        If IsNumeric(rd("rigoddt")) Then
                            .rigo_ddt = rd("rigoddt")
                        Else
                            .rigo_ddt = 0
                        End If
                        If IsNumeric(rd("testataddt")) Then
                            .testata_ddt = rd("testataddt")
                        Else
                            .testata_ddt = 0
                        End If
                        If IsNumeric(rd("annoddt")) Then
                            .anno_ddt = rd("annoddt")
                        Else
                            .anno_ddt = 0
                        End If
                        .id_lotto_recipiente = rd("ltrec").ToString
                        If IsNumeric(rd("fkped")) Then
                            .fk_pedana = rd("fkped")
                        Else
                            .fk_pedana = 0
                        End If
                        .descrizione_pedana = rd("dsped").ToString
                        ' The warehouse id comes from the header, so every entry of one document
                        ' goes to the same warehouse.
                        .fk_magazzino = rd("fkmg")
                        .fk_tipodoc = rd("iddoc")
                        .barcode = rd("barcode").ToString
                        .colore = rd("pclr").ToString
                        .taglie = rd("ptgl").ToString
                        ' confezionato decides below whether the colli go to collic and collis or
                        ' to caricoimb and scaricoimb.
                        .confezionato = rd("confezionatorg")
                        ' For document type 8, weight and colli are forced negative whatever sign
                        ' was entered. A value already negative is kept, so both 25 and -25 end up
                        ' as -25.
                        If rd("iddoc") = 8 Then

                            ' The sign change happens before any parameter is built. Whichever
                            ' weight and colli columns the document-type flags pick below
                            ' therefore receive the negative value, and collitot is negative as
                            ' well.
                            If .peso_netto > 0 Then

                                .peso_netto = .peso_netto * -1

                            End If
                            If .colli > 0 Then

                                .colli = .colli * -1

                            End If
                        End If
                        If IsNumeric(rd("fksottoimballo")) Then
                            .fk_sottoimballo = rd("fksottoimballo")
                        Else
                            .fk_sottoimballo = 0
                        End If
                    End With

                    'qua inserimento nel magazzino
                    Dim cmdinserisci As New OleDbCommand()
                    ' OLE DB binds these parameters by position, not by name, so the order of the
                    ' aggiungi_parametro calls below must follow the order of the placeholders in
                    ' VALUES. A new column needs its parameter added at the matching position.
                    query = "INSERT INTO magazzino (id_magazzino,data,data_operazione,ndoc,fktipodoc,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fk_recdest,fk_magdest,fk_lotto_confezionamento_dest,nopsian,fkcommittente,ctz,incvz,fatturato,pagato,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,fkfd,idltrec,idop_causale,dataop1,colore,taglia,barcode1,confezionato,caricoimb,scaricoimb,fktracciaimb,fksottoimballom) VALUES (@id_magazzino,@data,@data_operazione,@ndoc,@fktipodoc,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fk_recdest,@fk_magdest,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fkcommittente,@fatturato,@pagato,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@fkfd,@idltrec,@idop_causale,@dataop1,@colore,@taglia,@barcode1,@confezionato,@caricoimb,@scaricoimb,@fktracciaimb,@fksottoimballom)"
                    ' A new command for each row, bound to the same connection and transaction as
                    ' the reader that is still open.
                    cmdinserisci.Connection = cn
                    cmdinserisci.CommandText = query
                    cmdinserisci.Transaction = objTransaction
                    ' Pre-increment: the first entry gets the stored counter plus 1, and _carico
                    ' always holds the last id used so far.
                    _carico = _carico + 1
                    aggiungi_parametro(cmdinserisci, "@id_magazzino", OleDbType.Integer, _carico)
                    aggiungi_parametro(cmdinserisci, "@data", OleDbType.Date, obji.data)
                    ' The operation date is the document date. Rebuilt entries have no separate
                    ' operation date.
                    aggiungi_parametro(cmdinserisci, "@data_operazione", OleDbType.Date, obji.data)
                    ' The document number is stored as number/letter, so 125 with letter "A" gives
                    ' "125/A". No slash is added when the letter is empty.
                    Dim numerodoc As String = obji.numero
                    If obji.lettera <> "" Then
                        numerodoc = numerodoc & "/" & obji.lettera
                    End If
                    aggiungi_parametro(cmdinserisci, "@ndoc", OleDbType.VarChar, numerodoc & "")
                    ' fktipodoc is the header's document type id (iddoc), the same value used for
                    ' the type 8 check above.
                    aggiungi_parametro(cmdinserisci, "@fktipodoc", OleDbType.Integer, obji.fk_tipodoc)
                    aggiungi_parametro(cmdinserisci, "@fk_anagrafica", OleDbType.Integer, obji.fk_anagrafica)
                    ' The entry keeps the customer and article only as ids. The name and code text
                    ' columns are written empty.
                    aggiungi_parametro(cmdinserisci, "@denominazione_anagrafica", OleDbType.VarChar, "")
                    aggiungi_parametro(cmdinserisci, "@codice_anagrafica", OleDbType.VarChar, "")
                    aggiungi_parametro(cmdinserisci, "@fk_articolo", OleDbType.Integer, obji.fk_articolo)
                    aggiungi_parametro(cmdinserisci, "@codice_articolo", OleDbType.VarChar, "")
                    aggiungi_parametro(cmdinserisci, "@descrizione_articolo", OleDbType.VarChar, "")
                    ' Appending an empty string turns Nothing into "", so text columns are written
                    ' empty rather than NULL. The same pattern recurs on every text parameter.
                    aggiungi_parametro(cmdinserisci, "@um", OleDbType.VarChar, obji.um & "")
                    ' The scarico or carico flag of the document type decides where the net weight
                    ' goes. Scarico types fill scarico and carico types fill carico, and the other
                    ' column gets 0.
                    If rd("sr") = True Then
                        'scarico
                        aggiungi_parametro(cmdinserisci, "@carico", OleDbType.Double, 0)
                        aggiungi_parametro(cmdinserisci, "@scarico", OleDbType.Double, obji.peso_netto)
                    End If
                    If rd("cr") = True Then
                        'carico
                        aggiungi_parametro(cmdinserisci, "@carico", OleDbType.Double, obji.peso_netto)
                        aggiungi_parametro(cmdinserisci, "@scarico", OleDbType.Double, 0)
                    End If

                    ' Price and VAT rate are copied as stored on the line. They are not recomputed
                    ' from the amounts.
                    aggiungi_parametro(cmdinserisci, "@prezzo_netto", OleDbType.Double, obji.prezzo_netto)
                    aggiungi_parametro(cmdinserisci, "@iva", OleDbType.Double, obji.iva)
                    ' causale_documento is not filled from the reader in this method. The entry
                    ' receives whatever the new object holds, turned into a string by the appended
                    ' "".
                    aggiungi_parametro(cmdinserisci, "@causale_documento", OleDbType.VarChar, obji.causale_documento & "")
                    aggiungi_parametro(cmdinserisci, "@fk_testata_documento", OleDbType.Integer, obji.fk_testata)
                    ' Header, line and year are the three keys that
                    ' rimuovi_righe_movimenti_da_magazzino, elimina_record,
                    ' aggiorna_prezzo_magazzino and aggiorna_qta_prezzo_colli_magazzino use to
                    ' find this entry again.
                    aggiungi_parametro(cmdinserisci, "@fk_rigo_documento", OleDbType.Integer, obji.id_riga)
                    aggiungi_parametro(cmdinserisci, "@anno", OleDbType.Integer, obji.anno)
                    ' Columns for which a document line has no value, from fk_listino to
                    ' fkcommittente, are written as fixed zeros, empty strings or False.
                    aggiungi_parametro(cmdinserisci, "@fk_listino", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@annotazione", OleDbType.VarChar, "")
                    aggiungi_parametro(cmdinserisci, "@fk_magazzino", OleDbType.Integer, obji.fk_magazzino)
                    aggiungi_parametro(cmdinserisci, "@cod_lotto", OleDbType.VarChar, obji.codice_lotto & "")
                    aggiungi_parametro(cmdinserisci, "@fk_catsian", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fk_orsian", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fk_orspecsian", OleDbType.VarChar, "")
                    aggiungi_parametro(cmdinserisci, "@ps", OleDbType.Boolean, False)
                    aggiungi_parametro(cmdinserisci, "@ef", OleDbType.Boolean, False)
                    aggiungi_parametro(cmdinserisci, "@bio", OleDbType.Boolean, False)
                    aggiungi_parametro(cmdinserisci, "@fk_cultivar", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fk_registro", OleDbType.Integer, obji.fkregistro)
                    aggiungi_parametro(cmdinserisci, "@fk_recipiente", OleDbType.Integer, obji.fk_recipiente)
                    aggiungi_parametro(cmdinserisci, "@annata", OleDbType.VarChar, obji.annata & "")
                    aggiungi_parametro(cmdinserisci, "@lotto_carico", OleDbType.VarChar, "")
                    aggiungi_parametro(cmdinserisci, "@fk_nomeclatore", OleDbType.Integer, obji.fk_nomeclatore)
                    aggiungi_parametro(cmdinserisci, "@id_operazione_precedente", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fk_lotto_confezionato", OleDbType.Integer, obji.fk_lotto_confezionato)
                    aggiungi_parametro(cmdinserisci, "@nop", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fk_recdest", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fk_magdest", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fk_lotto_confezionamento_dest", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@nopsian", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@ctz", OleDbType.Boolean, False)
                    aggiungi_parametro(cmdinserisci, "@incvz", OleDbType.Boolean, False)
                    aggiungi_parametro(cmdinserisci, "@fkcommittente", OleDbType.Integer, 0)
                    ' fatturato takes the header's allega flag and pagato takes the header's
                    ' pagato flag.
                    aggiungi_parametro(cmdinserisci, "@fatturato", OleDbType.Boolean, obji.evaso)
                    aggiungi_parametro(cmdinserisci, "@pagato", OleDbType.Boolean, obji.pagato)
                    aggiungi_parametro(cmdinserisci, "@fkimballo", OleDbType.Integer, obji.fk_imballo)
                    ' For a line that is not packaged, colli go to collis for scarico types and to
                    ' collic for carico types. A packaged line writes 0 in both and moves its
                    ' colli to scaricoimb or caricoimb further down. Example: a carico type with
                    ' 10 colli gives collic 10 and caricoimb 0 when not packaged, and collic 0 and
                    ' caricoimb 10 when packaged. collitot is 10 either way.
                    If rd("sr") = True Then 'scarico
                        If obji.confezionato = False Then
                            aggiungi_parametro(cmdinserisci, "@collic", OleDbType.Double, 0)
                            aggiungi_parametro(cmdinserisci, "@collis", OleDbType.Double, obji.colli)
                        Else
                            aggiungi_parametro(cmdinserisci, "@collic", OleDbType.Double, 0)
                            aggiungi_parametro(cmdinserisci, "@collis", OleDbType.Double, 0)
                        End If
                    End If
                    If rd("cr") = True Then 'carico
                        If obji.confezionato = False Then
                            aggiungi_parametro(cmdinserisci, "@collic", OleDbType.Double, obji.colli)
                            aggiungi_parametro(cmdinserisci, "@collis", OleDbType.Double, 0)
                        Else
                            aggiungi_parametro(cmdinserisci, "@collic", OleDbType.Double, 0)
                            aggiungi_parametro(cmdinserisci, "@collis", OleDbType.Double, 0)
                        End If
                    End If

                    ' Pallets come from the IsNumeric-guarded value, so a NULL pedane is written
                    ' as 0.
                    aggiungi_parametro(cmdinserisci, "@pdne", OleDbType.Double, obji.pedane)
                    ' collitot always holds the full colli of the line, whichever pair received
                    ' them.
                    aggiungi_parametro(cmdinserisci, "@collitot", OleDbType.Double, obji.colli)
                    ' fkivart takes the line's VAT id.
                    aggiungi_parametro(cmdinserisci, "@fkivart", OleDbType.Integer, obji.fk_iva)
                    aggiungi_parametro(cmdinserisci, "@poszn", OleDbType.VarChar, obji.posizione & "")
                    aggiungi_parametro(cmdinserisci, "@targa", OleDbType.VarChar, obji.targa & "")
                    aggiungi_parametro(cmdinserisci, "@fkfd", OleDbType.Integer, obji.fondo_provenienza)
                    aggiungi_parametro(cmdinserisci, "@idltrec", OleDbType.VarChar, obji.id_lotto_recipiente & "")
                    aggiungi_parametro(cmdinserisci, "@idop_causale", OleDbType.Integer, 0)
                    ' dataop1 receives the document date as text in day/month/year order, unlike
                    ' data and data_operazione, which receive the Date value.
                    aggiungi_parametro(cmdinserisci, "@dataop1", OleDbType.Date, obji.data.ToString("dd/MM/yyyy"))
                    aggiungi_parametro(cmdinserisci, "@colore", OleDbType.VarChar, obji.colore & "")
                    aggiungi_parametro(cmdinserisci, "@taglia", OleDbType.VarChar, obji.taglie & "")
                    aggiungi_parametro(cmdinserisci, "@barcode1", OleDbType.VarChar, obji.barcode & "")
                    aggiungi_parametro(cmdinserisci, "@confezionato", OleDbType.Boolean, obji.confezionato)
                    ' Mirror of the collic/collis block. Here only packaged lines move colli: into
                    ' scaricoimb for scarico types and into caricoimb for carico types.
                    If rd("sr") = True Then
                        If obji.confezionato = True Then
                            aggiungi_parametro(cmdinserisci, "@caricoimb", OleDbType.Double, 0)
                            aggiungi_parametro(cmdinserisci, "@scaricoimb", OleDbType.Double, obji.colli)
                        Else
                            aggiungi_parametro(cmdinserisci, "@caricoimb", OleDbType.Double, 0)
                            aggiungi_parametro(cmdinserisci, "@scaricoimb", OleDbType.Double, 0)
                        End If
                    End If
                    If rd("cr") = True Then
                        If obji.confezionato = True Then
                            aggiungi_parametro(cmdinserisci, "@caricoimb", OleDbType.Double, obji.colli)
                            aggiungi_parametro(cmdinserisci, "@scaricoimb", OleDbType.Double, 0)
                        Else
                            aggiungi_parametro(cmdinserisci, "@caricoimb", OleDbType.Double, 0)
                            aggiungi_parametro(cmdinserisci, "@scaricoimb", OleDbType.Double, 0)
                        End If

                    End If

                    ' fktracciaimb is always 0 for rebuilt entries.
                    aggiungi_parametro(cmdinserisci, "@fktracciaimb", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fksottoimballom", OleDbType.Integer, obji.fk_sottoimballo)
                    cmdinserisci.CommandText = query
                    cmdinserisci.Transaction = objTransaction
                    ' Runs while the reader still has rows pending. An error here leaves the loop
                    ' through the Catch, which rolls back the DELETE and every INSERT done so far.
                    cmdinserisci.ExecuteNonQuery()
                    cmdinserisci = Nothing


                    obji = Nothing

                Loop
            End If
            ' The first reader must be closed before the second query opens its own reader on the
            ' same connection.
            rd.Close()
            rd = Nothing
            ' This query returns packaging-only lines (fk_tipoimballo > 0, fk_articolo = 0). Its
            ' column list is in a different order from the first query, which is harmless because
            ' every field is read by name.
            query = "SELECT id_riga,fk_testata,codice_articolo,descrizione_articolo,um,qta,prezzo_netto,sconto,importo_netto,iva,importo_ivato,righe_documenti.fk_articolo AS fkart,codlotto,peso_lordo,fk_tipoimballo,descrizione_imballo,righe_documenti.anno AS an,colli,peso_netto,fk_iva,cod_iva,descrizione_iva,imposta,fk_recipiente,recipienti.codice AS cdrec,annota,annata,righe_documenti.fkregistro AS fkrg,fknomeclatore,nomeclatore_sian.codice_nom AS cdnom,fklottoconf,lotti.codice_lotto AS cdlt,pedane,colli1,contcolli,pzacq,utile_rigo,note_rigo,pzord,utileperc_rigo,impnettoacq,psntcas,pslrdcas,pos1,targa1,rigoddt,testataddt,annoddt,ltrec,fkped,pedane.ds_pedane AS dsped,testata_documenti.anno AS andc,testata_documenti.allega AS evs,testata_documenti.pagato AS pgt,testata_documenti.fktestatafd AS fd,testata_documenti.fk_magazzino AS fkmg,testata_documenti.data_documento AS dtdc11,testata_documenti.numero_documento AS ndc11,testata_documenti.lettera AS lett11,tipi_documenti.carico AS cr,tipi_documenti.scarico AS sr,tipi_documenti.id_tipodoc AS iddoc,pclr,ptgl,confezionatorg,barcode,fksottoimballo,testata_documenti.fk_anagrafica AS fkanag1 FROM ((((( righe_documenti  LEFT JOIN recipienti ON righe_documenti.fk_recipiente=recipienti.idrecipiente) LEFT JOIN nomeclatore_sian ON righe_documenti.fknomeclatore=nomeclatore_sian.id_nomeclatore) LEFT JOIN lotti ON righe_documenti.fklottoconf=lotti.idlotto) LEFT JOIN pedane ON righe_documenti.fkped=pedane.id_pedane) INNER JOIN testata_documenti ON testata_documenti.id_testata=righe_documenti.fk_testata AND testata_documenti.anno=righe_documenti.anno) INNER JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento WHERE tipi_documenti.magazzino=true AND annota=False AND righe_documenti.fk_tipoimballo>0 AND righe_documenti.fk_articolo =0 AND testata_documenti.blmag=false"
            Dim cmdrighet As New OleDbCommand
            cmdrighet.Connection = cn
            cmdrighet.CommandText = query
            cmdrighet.Transaction = objTransaction
            ' Second reader on the same transaction. The first reader is already closed, so only
            ' one reader is open at a time in this method.
            Dim rd2 As OleDbDataReader = cmdrighet.ExecuteReader()
            ' _carico is not reset, so packaging ids continue after the last article id. Example:
            ' with the counter at 500 and three article lines, the first packaging-only entry gets
            ' 504.
            If rd2.HasRows Then
                Dim obj As tabella_righe_documenti
                Dim lstrighet As New List(Of tabella_righe_documenti)
                Do While rd2.Read()
                    obj = New tabella_righe_documenti()
                    With obj
                        .pagato = rd2("pgt")
                        .evaso = rd2("evs")
                        If IsNumeric(rd2("fd")) Then
                            .fondo_provenienza = rd2("fd")
                        Else
                            .fondo_provenienza = 0
                        End If
                        .data = rd2("dtdc11")
                        .numero = rd2("ndc11")
                        .lettera = rd2("lett11").ToString
                        .anno = rd2("andc")
                        ' fk_magazzino is read here and again near the end of the block from the
                        ' same column, so the second read does not change it.
                        .fk_magazzino = rd2("fkmg")
                        .id_riga = rd2("id_riga")
                        .fk_testata = rd2("fk_testata")

                        .codice_articolo = rd2("codice_articolo").ToString
                        .descrizione_articolo = rd2("descrizione_articolo").ToString
                        .um = rd2("um").ToString
                        .qta = rd2("qta")
                        .prezzo_netto = rd2("prezzo_netto")
                        .sconto = rd2("sconto").ToString
                        .importo_netto = rd2("importo_netto")
                        .iva = rd2("iva")
                        .importo_ivato = rd2("importo_ivato")
                        ' fkart is always 0 in this pass because of the WHERE clause. fk_articolo
                        ' is therefore written as 0, which is what log_documenti_imballi counts.
                        .fk_articolo = rd2("fkart")
                        .codice_lotto = rd2("cdlt").ToString
                        .peso_lordo = rd2("peso_lordo")
                        .fk_imballo = rd2("fk_tipoimballo")
                        .descrizione_imballo = rd2("descrizione_imballo").ToString
                        .anno = rd2("an")
                        .colli = rd2("colli")
                        .peso_netto = rd2("peso_netto")
                        .fk_iva = rd2("fk_iva")
                        .codice_iva = rd2("cod_iva").ToString
                        .descrizione_iva = rd2("descrizione_iva").ToString
                        .imposta = rd2("imposta")
                        .fk_recipiente = rd2("fk_recipiente")
                        .descrizione_recipiente = rd2("cdrec").ToString
                        .note = rd2("annota")
                        .annata = rd2("annata").ToString
                        .fkregistro = rd2("fkrg")
                        .codice_nomeclatore = rd2("cdnom").ToString
                        .fk_nomeclatore = rd2("fknomeclatore")
                        .fk_lotto_confezionato = rd2("fklottoconf")
                        If IsNumeric(rd2("pedane")) Then
                            .pedane = rd2("pedane")
                        Else
                            .pedane = 0
                        End If
                        If IsNumeric(rd2("colli1")) Then
                            .colli1 = rd2("colli1")
                        Else
                            .colli1 = 0
                        End If
                        .conteggio_acolli = rd2("contcolli")
                        .fk_anagrafica = rd2("fkanag1")
                        If IsNumeric(rd2("pzacq")) Then
                            .prezzo_acquisto = rd2("pzacq")
                        Else
                            .prezzo_acquisto = 0
                        End If
                        If IsNumeric(rd2("utile_rigo")) Then
                            .utile_rigo = rd2("utile_rigo")
                        Else
                            .utile_rigo = 0
                        End If
                        .note_rigo = rd2("note_rigo").ToString()
                        If IsNumeric(rd2("pzord")) Then
                            .prezzo_ordine = rd2("pzord")
                        Else
                            .prezzo_ordine = 0
                        End If
                        If IsNumeric(rd2("utileperc_rigo")) Then
                            .utile_percentuale = CInt(rd2("utileperc_rigo"))
                        Else
                            .utile_percentuale = 0
                        End If
                        If IsNumeric(rd2("impnettoacq")) Then
                            .importo_netto_acquisto = rd2("impnettoacq")
                        Else
                            .importo_netto_acquisto = 0
                        End If
                        If IsNumeric(rd2("psntcas")) Then
                            .peso_netto_cassetta = rd2("psntcas")
                        Else
                            .peso_netto_cassetta = 0
                        End If
                        If IsNumeric(rd2("pslrdcas")) Then
                            .peso_lordo_cassetta = rd2("pslrdcas")
                        Else
                            .peso_lordo_cassetta = 0
                        End If
                        .posizione = rd2("pos1").ToString
                        .targa = rd2("targa1").ToString
                        If IsNumeric(rd2("rigoddt")) Then
                            .rigo_ddt = rd2("rigoddt")
                        Else
                            .rigo_ddt = 0
                        End If
                        If IsNumeric(rd2("testataddt")) Then
                            .testata_ddt = rd2("testataddt")
                        Else
                            .testata_ddt = 0
                        End If
                        If IsNumeric(rd2("annoddt")) Then
                            .anno_ddt = rd2("annoddt")
                        Else
                            .anno_ddt = 0
                        End If
                        .id_lotto_recipiente = rd2("ltrec").ToString
                        If IsNumeric(rd2("fkped")) Then
                            .fk_pedana = rd2("fkped")
                        Else
                            .fk_pedana = 0
                        End If
                        .descrizione_pedana = rd2("dsped").ToString
                        .fk_magazzino = rd2("fkmg")
                        .fk_tipodoc = rd2("iddoc")

                        .colore = rd2("pclr").ToString
                        .taglie = rd2("ptgl").ToString
                        .confezionato = rd2("confezionatorg")
                        .barcode = rd2("barcode").ToString

                        ' Same type 8 sign rule as the article pass. In this pass only the colli
                        ' reach the entry, since carico and scarico are fixed at 0 below.
                        If rd2("iddoc") = 8 Then

                            If .peso_netto > 0 Then

                                .peso_netto = .peso_netto * -1

                            End If
                            If .colli > 0 Then

                                .colli = .colli * -1

                            End If
                        End If
                        If IsNumeric(rd2("fksottoimballo")) Then
                            .fk_sottoimballo = rd2("fksottoimballo")
                        Else
                            .fk_sottoimballo = 0
                        End If

                    End With
                    'qua inserimento righe solo imballi
                    Dim cmdinserisci As New OleDbCommand()
                    query = "INSERT INTO magazzino (id_magazzino,data,data_operazione,ndoc,fktipodoc,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fk_recdest,fk_magdest,fk_lotto_confezionamento_dest,nopsian,fkcommittente,ctz,incvz,fatturato,pagato,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,fkfd,idltrec,idop_causale,dataop1,colore,taglia,barcode1,confezionato,caricoimb,scaricoimb,fktracciaimb,fksottoimballom) VALUES (@id_magazzino,@data,@data_operazione,@ndoc,@fktipodoc,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fk_recdest,@fk_magdest,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fkcommittente,@fatturato,@pagato,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@fkfd,@idltrec,@idop_causale,@dataop1,@colore,@taglia,@barcode1,@confezionato,@caricoimb,@scaricoimb,@fktracciaimb,@fksottoimballom)"
                    cmdinserisci.Connection = cn
                    cmdinserisci.CommandText = query
                    cmdinserisci.Transaction = objTransaction
                    _carico = _carico + 1
                    aggiungi_parametro(cmdinserisci, "@id_magazzino", OleDbType.Integer, _carico)
                    If IsDate(obj.data) Then
                        aggiungi_parametro(cmdinserisci, "@data", OleDbType.Date, obj.data)
                    Else
                        cmdinserisci.Parameters.AddWithValue("@data", DBNull.Value)
                    End If

                    aggiungi_parametro(cmdinserisci, "@data_operazione", OleDbType.Date, obj.data)
                    Dim numerodoc As String = obj.numero
                    If obj.lettera <> "" Then
                        numerodoc = numerodoc & "/" & obj.lettera
                    End If
                    aggiungi_parametro(cmdinserisci, "@ndoc", OleDbType.VarChar, numerodoc & "")
                    aggiungi_parametro(cmdinserisci, "@fktipodoc", OleDbType.Integer, obj.fk_tipodoc)
                    aggiungi_parametro(cmdinserisci, "@fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
                    aggiungi_parametro(cmdinserisci, "@denominazione_anagrafica", OleDbType.VarChar, "")
                    aggiungi_parametro(cmdinserisci, "@codice_anagrafica", OleDbType.VarChar, "")
                    aggiungi_parametro(cmdinserisci, "@fk_articolo", OleDbType.Integer, obj.fk_articolo)
                    aggiungi_parametro(cmdinserisci, "@codice_articolo", OleDbType.VarChar, "")
                    aggiungi_parametro(cmdinserisci, "@descrizione_articolo", OleDbType.VarChar, "")
                    aggiungi_parametro(cmdinserisci, "@um", OleDbType.VarChar, obj.um & "")
                    ' Packaging-only entries move no weight: carico and scarico are always 0. Only
                    ' the colli columns change stock.
                    aggiungi_parametro(cmdinserisci, "@carico", OleDbType.Double, 0)
                    aggiungi_parametro(cmdinserisci, "@scarico", OleDbType.Double, 0)
                    aggiungi_parametro(cmdinserisci, "@prezzo_netto", OleDbType.Double, obj.prezzo_netto)
                    aggiungi_parametro(cmdinserisci, "@iva", OleDbType.Double, obj.iva)
                    aggiungi_parametro(cmdinserisci, "@causale_documento", OleDbType.VarChar, obj.causale_documento & "")
                    aggiungi_parametro(cmdinserisci, "@fk_testata_documento", OleDbType.Integer, obj.fk_testata)
                    aggiungi_parametro(cmdinserisci, "@fk_rigo_documento", OleDbType.Integer, obj.id_riga)
                    aggiungi_parametro(cmdinserisci, "@anno", OleDbType.Integer, obj.anno)
                    aggiungi_parametro(cmdinserisci, "@fk_listino", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@annotazione", OleDbType.VarChar, "")
                    aggiungi_parametro(cmdinserisci, "@fk_magazzino", OleDbType.Integer, obj.fk_magazzino)
                    aggiungi_parametro(cmdinserisci, "@cod_lotto", OleDbType.VarChar, obj.codice_lotto & "")
                    aggiungi_parametro(cmdinserisci, "@fk_catsian", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fk_orsian", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fk_orspecsian", OleDbType.VarChar, "")
                    aggiungi_parametro(cmdinserisci, "@ps", OleDbType.Boolean, False)
                    aggiungi_parametro(cmdinserisci, "@ef", OleDbType.Boolean, False)
                    aggiungi_parametro(cmdinserisci, "@bio", OleDbType.Boolean, False)
                    aggiungi_parametro(cmdinserisci, "@fk_cultivar", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fk_registro", OleDbType.Integer, obj.fkregistro)
                    aggiungi_parametro(cmdinserisci, "@fk_recipiente", OleDbType.Integer, obj.fk_recipiente)
                    aggiungi_parametro(cmdinserisci, "@annata", OleDbType.VarChar, obj.annata & "")
                    aggiungi_parametro(cmdinserisci, "@lotto_carico", OleDbType.VarChar, "")
                    aggiungi_parametro(cmdinserisci, "@fk_nomeclatore", OleDbType.Integer, obj.fk_nomeclatore)
                    aggiungi_parametro(cmdinserisci, "@id_operazione_precedente", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fk_lotto_confezionato", OleDbType.Integer, obj.fk_lotto_confezionato)
                    aggiungi_parametro(cmdinserisci, "@nop", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fk_recdest", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fk_magdest", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fk_lotto_confezionamento_dest", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@nopsian", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@ctz", OleDbType.Boolean, False)
                    aggiungi_parametro(cmdinserisci, "@incvz", OleDbType.Boolean, False)
                    aggiungi_parametro(cmdinserisci, "@fkcommittente", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fatturato", OleDbType.Boolean, obj.evaso)
                    aggiungi_parametro(cmdinserisci, "@pagato", OleDbType.Boolean, obj.pagato)
                    aggiungi_parametro(cmdinserisci, "@fkimballo", OleDbType.Integer, obj.fk_imballo)
                    ' Same colli split as the article pass: unpackaged lines use collic or collis
                    ' by direction, and packaged lines use caricoimb or scaricoimb.
                    If rd2("sr") = True Then 'scarico
                        If obj.confezionato = False Then
                            aggiungi_parametro(cmdinserisci, "@collic", OleDbType.Double, 0)
                            aggiungi_parametro(cmdinserisci, "@collis", OleDbType.Double, obj.colli)
                        Else
                            aggiungi_parametro(cmdinserisci, "@collic", OleDbType.Double, 0)
                            aggiungi_parametro(cmdinserisci, "@collis", OleDbType.Double, 0)
                        End If
                    End If
                    If rd2("cr") = True Then 'carico
                        If obj.confezionato = False Then
                            aggiungi_parametro(cmdinserisci, "@collic", OleDbType.Double, obj.colli)
                            aggiungi_parametro(cmdinserisci, "@collis", OleDbType.Double, 0)
                        Else
                            aggiungi_parametro(cmdinserisci, "@collic", OleDbType.Double, 0)
                            aggiungi_parametro(cmdinserisci, "@collis", OleDbType.Double, 0)
                        End If

                    End If

                    aggiungi_parametro(cmdinserisci, "@pdne", OleDbType.Double, obj.pedane)
                    aggiungi_parametro(cmdinserisci, "@collitot", OleDbType.Double, obj.colli)
                    aggiungi_parametro(cmdinserisci, "@fkivart", OleDbType.Integer, obj.fk_iva)
                    aggiungi_parametro(cmdinserisci, "@poszn", OleDbType.VarChar, obj.posizione & "")
                    aggiungi_parametro(cmdinserisci, "@targa", OleDbType.VarChar, obj.targa & "")
                    aggiungi_parametro(cmdinserisci, "@fkfd", OleDbType.Integer, obj.fondo_provenienza)
                    aggiungi_parametro(cmdinserisci, "@idltrec", OleDbType.VarChar, obj.id_lotto_recipiente & "")
                    aggiungi_parametro(cmdinserisci, "@idop_causale", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@dataop1", OleDbType.Date, obj.data.ToString("dd/MM/yyyy"))
                    aggiungi_parametro(cmdinserisci, "@colore", OleDbType.VarChar, obj.colore & "")
                    aggiungi_parametro(cmdinserisci, "@taglia", OleDbType.VarChar, obj.taglie & "")
                    aggiungi_parametro(cmdinserisci, "@barcode1", OleDbType.VarChar, obj.barcode & "")
                    aggiungi_parametro(cmdinserisci, "@confezionato", OleDbType.Boolean, obj.confezionato)
                    If rd2("sr") = True Then
                        If obj.confezionato = True Then
                            aggiungi_parametro(cmdinserisci, "@caricoimb", OleDbType.Double, 0)
                            aggiungi_parametro(cmdinserisci, "@scaricoimb", OleDbType.Double, obj.colli)
                        Else
                            ' Both values are 0, so binding scaricoimb before caricoimb here still
                            ' puts the same numbers in the same positions.
                            aggiungi_parametro(cmdinserisci, "@scaricoimb", OleDbType.Double, 0)
                            aggiungi_parametro(cmdinserisci, "@caricoimb", OleDbType.Double, 0)
                        End If
                    End If
                    If rd2("cr") = True Then
                        If obj.confezionato = True Then
                            aggiungi_parametro(cmdinserisci, "@caricoimb", OleDbType.Double, obj.colli)
                            aggiungi_parametro(cmdinserisci, "@scaricoimb", OleDbType.Double, 0)
                        Else
                            aggiungi_parametro(cmdinserisci, "@caricoimb", OleDbType.Double, 0)
                            aggiungi_parametro(cmdinserisci, "@caricoimb", OleDbType.Double, 0)
                        End If
                    End If
                    aggiungi_parametro(cmdinserisci, "@fktracciaimb", OleDbType.Integer, 0)
                    aggiungi_parametro(cmdinserisci, "@fksottoimballom", OleDbType.Integer, obj.fk_sottoimballo)
                    cmdinserisci.CommandText = query
                    cmdinserisci.Transaction = objTransaction
                    cmdinserisci.ExecuteNonQuery()
                    cmdinserisci = Nothing


                    obj = Nothing
                Loop

            End If
            ' Runs once, after both passes, with the last id used. When there are no lines at all,
            ' _carico is unchanged and the same value is written back.
            Dim cmdindice As New OleDbCommand()
            query = "UPDATE indici SET numeroindice=" & _carico & " WHERE idindice=30"
            cmdindice.Connection = cn
            cmdindice.CommandText = query
            cmdindice.Transaction = objTransaction
            cmdindice.ExecuteNonQuery()
            cmdindice.Dispose()
            cmdindice = Nothing
            ' rd2 stays open while the counter UPDATE runs and is closed only afterwards.
            rd2.Close()
            rd2 = Nothing
            cmdrighet.Dispose()
            cmdrighet = Nothing


            ' The commit comes only after both passes and the counter update, so a failure in any
            ' of them leaves the warehouse table as it was.
            objTransaction.Commit()
            objTransaction = Nothing
            ' Closed only after the commit, so on the normal path the connection never ends with
            ' the transaction still pending.
            cn.Close()
            cn.Dispose()
            cn = Nothing
            blReturn = True

        Catch ex As Exception
            ' Undoes the DELETE, every INSERT and the counter update together, so magazzino and
            ' counter row 30 return to their state before the call.
            objTransaction.Rollback()
            objTransaction = Nothing
            cn.Close()
            cn = Nothing
            blReturn = False

            ' The message appears after the rollback and close. The function then returns False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try


        Return blReturn
    End Function


    ''' <summary>
    ''' Lists document lines dated between dal and al, filtered by the fields of obj, where 0 or an
    ''' empty string means no filter. Rows come in date and number order. Each row carries the
    ''' running amount balance in saldo and the running net-weight balance in saldoqta. Returns
    ''' Nothing when no row matches or on error.
    ''' </summary>
    Public Function elenco_righe_movimenti(ByVal dal As Date, ByVal al As Date, ByVal obj As tabella_righe_documenti) As List(Of tabella_righe_documenti)
        ' Stays Nothing unless the query returns rows, so callers must test for Nothing rather
        ' than for an empty list.
        Dim risultato As List(Of tabella_righe_documenti) = Nothing
        Dim cn As New OleDbConnection()
        cn.ConnectionString = stringa_di_connesione
        ' Opened before the Try. A failed open goes to the caller, while any later error is shown
        ' and becomes Nothing.
        cn.Open()
        Try
            ' Access date literals between # are read month first, hence MM/dd/yyyy. BETWEEN
            ' includes both days, and the time part of dal and al is not used.
            query = "SELECT testata_documenti.data_documento AS dtdoc,testata_documenti.numero_documento AS nmdoc,testata_documenti.lettera AS ltdoc,testata_documenti.denominazione AS dnanag,descrizione_articolo AS dsart,tipi_documenti.descrizione_documento AS dndoc,cod_iva AS cdiva,peso_lordo AS pslrd,peso_netto AS psnet,prezzo_netto AS pznet,colli,um,importo_netto,annota,righe_documenti.sconto AS sc1,righe_documenti.fk_articolo AS fkart1,descrizione_imballo,fk_tipoimballo,pedane,colli1,descrizione_iva,fk_testata,righe_documenti.anno AS anndc,pos1,targa1,codlotto,anagrafica.denominazione AS dnlotto,fkped,pedane.ds_pedane AS dsped,anag1.denominazione AS dntrasp,agenti.denominazione_agente AS agz,articoli.descrizione AS descart,imposta,testata_documenti.fk_tipodocumento AS fktpdc,tipi_documenti.attv AS attive,tipi_documenti.passv AS passive FROM ((((((( righe_documenti  INNER JOIN testata_documenti ON righe_documenti.fk_testata=testata_documenti.id_testata AND righe_documenti.anno=testata_documenti.anno) INNER JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento) LEFT JOIN lotti ON righe_documenti.fklottoconf=lotti.idlotto) LEFT JOIN anagrafica ON lotti.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN pedane ON righe_documenti.fkped=pedane.id_pedane) LEFT JOIN anagrafica AS anag1 ON testata_documenti.fktrasp=anag1.id_anagrafica) LEFT JOIN agenti ON testata_documenti.fk_agente=agenti.id_agente) LEFT JOIN articoli ON righe_documenti.fk_articolo=articoli.id_prodotto WHERE testata_documenti.data_documento BETWEEN  #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "#"
            ' Each numeric filter applies only when its field is greater than 0, and is appended
            ' as a literal number. Text filters further down use placeholders instead.
            If obj.fk_anagrafica > 0 Then
                query = query & " AND testata_documenti.fk_anagrafica=" & obj.fk_anagrafica
            End If
            ' fk_trasportatore filters on the header's carrier, the same column whose party name
            ' later fills the Trasportatore text.
            If obj.fk_trasportatore > 0 Then
                query = query & " AND testata_documenti.fktrasp=" & obj.fk_trasportatore
            End If
            If obj.fk_agente > 0 Then
                query = query & " AND testata_documenti.fk_agente=" & obj.fk_agente
            End If
            If obj.fk_imballo > 0 Then
                query = query & " AND fk_tipoimballo=" & obj.fk_imballo
            End If
            If obj.fk_sottoimballo > 0 Then
                query = query & " AND fksottoimballo=" & obj.fk_sottoimballo
            End If
            If obj.fk_iva > 0 Then
                query = query & " AND righe_documenti.fk_iva=" & obj.fk_iva
            End If
            If obj.fk_tipodoc > 0 Then
                query = query & " AND testata_documenti.fk_tipodocumento=" & obj.fk_tipodoc
            End If
            If obj.fk_articolo > 0 Then
                query = query & " AND righe_documenti.fk_articolo=" & obj.fk_articolo
            End If
            ' Exact match on the line position. An empty posizione adds no condition at all.
            If obj.posizione <> "" Then
                query = query & " AND pos1=@pos1"
            End If
            If obj.targa <> "" Then
                query = query & " AND targa1=@targa1"
            End If
            If obj.fk_lotto_confezionato > 0 Then
                query = query & " AND fklottoconf=" & obj.fk_lotto_confezionato
            End If
            ' When both attive and passive are set, only document types flagged as both pass.
            If obj.attive = True Then
                query = query & " AND tipi_documenti.attv=true"
            End If
            If obj.passive = True Then
                query = query & " AND tipi_documenti.passv=true"
            End If
            If obj.note_rigo <> "" Then
                query = query & " AND note_rigo=@note_rigo"
            End If
            ' articoli is LEFT JOINed, so this filter and the article flags below also drop lines
            ' without an article: a NULL column never satisfies the comparison.
            If obj.fkcategoriesian > 0 Then
                query = query & " AND articoli.fk_idcatsian=" & obj.fkcategoriesian
            End If
            If obj.fkoriginesian > 0 Then
                query = query & " AND articoli.fk_idorsian=" & obj.fkoriginesian
            End If
            If obj.descrizione_origine_specifica <> "" Then
                query = query & " AND articoli.dsorsp=@articoli.dsorsp"
            End If
            ' Each flag adds a condition only when set. A False flag does not ask for articles
            ' with that attribute off.
            If obj.prima_spremitura Then
                query = query & " AND articoli.psp=true"
            End If
            If obj.estrattoafreddo Then
                query = query & " AND articoli.ef=true"
            End If
            If obj.biologico Then
                query = query & " AND articoli.bio=true"
            End If
            If obj.contoterzi Then
                query = query & " AND articoli.ct=true"
            End If
            If obj.inconversione Then
                query = query & " AND articoli.incv=true"
            End If

            ' Annotation lines are always excluded, whatever the filters say.
            query = query & " AND annota=False"
            ' Rows with the same date and number, including the lines of one document, come in no
            ' defined order, and the running balances depend on the order in which rows arrive.
            query = query & " ORDER BY testata_documenti.data_documento,testata_documenti.numero_documento"
            Dim cmd As New OleDbCommand()
            cmd.Connection = cn
            cmd.CommandText = query
            ' These parameters must be added in the same order as their placeholders were appended
            ' above (pos1, targa1, note_rigo, dsorsp), because OLE DB binds them by position.
            If obj.posizione <> "" Then
                aggiungi_parametro(cmd, "@pos1", OleDbType.VarChar, obj.posizione & "")
            End If
            If obj.targa <> "" Then
                aggiungi_parametro(cmd, "@targa1", OleDbType.VarChar, obj.targa & "")
            End If
            If obj.note_rigo <> "" Then
                aggiungi_parametro(cmd, "@note_rigo", OleDbType.VarChar, obj.note_rigo & "")
            End If
            If obj.descrizione_origine_specifica <> "" Then
                aggiungi_parametro(cmd, "@articoli.dsorsp", OleDbType.LongVarChar, obj.descrizione_origine_specifica)
            End If
            Dim rd As OleDbDataReader = cmd.ExecuteReader()
            ' The running totals start at 0 and are replaced by the opening balances only when the
            ' matching riporto flag is set. Otherwise the first row's balance is just its own
            ' movement.
            Dim _saldo As Double = 0
            Dim _saldoqta As Double = 0
            ' Counts kept rows only, so the opening balances are fetched at the first row that
            ' survives the description check, not at the first row read.
            Dim conta As Integer = 0
            If rd.HasRows Then
                risultato = New List(Of tabella_righe_documenti)
                Do While rd.Read()
                    Dim obji As New tabella_righe_documenti()
                    With obji
                        .fk_testata = rd("fk_testata")
                        .anno = rd("anndc")
                        .data = rd("dtdoc")
                        .numero = rd("nmdoc")
                        .lettera = rd("ltdoc").ToString()
                        .fk_tipodoc = rd("fktpdc")
                        .tipo_documento = rd("dndoc").ToString()
                        .descrizione_anagrafica = rd("dnanag").ToString()
                        If IsNumeric(rd("pslrd")) Then
                            .peso_lordo = rd("pslrd")
                        Else
                            .peso_lordo = 0
                        End If
                        If IsNumeric(rd("psnet")) Then
                            .peso_netto = rd("psnet")
                        Else
                            .peso_netto = 0
                        End If
                        .sconto = rd("sc1").ToString()
                        ' The description comes from the line's own descrizione_articolo (dsart),
                        ' not from articoli.descrizione. An article-only line gets the article
                        ' text, a packaging-only line gets the packaging text, and a line with
                        ' both gets the article text plus an Imballo line. A row that matches none
                        ' of the three conditions keeps an empty description and is dropped
                        ' further down.
                        If (rd("fkart1") > 0) And rd("dsart").ToString <> "" And rd("fk_tipoimballo") = 0 Then
                            .descrizione_articolo = rd("dsart").ToString()
                        End If

                        If rd("fkart1") = 0 And rd("fk_tipoimballo") > 0 And rd("descrizione_imballo").ToString <> "" Then
                            .descrizione_articolo = rd("descrizione_imballo").ToString
                            If IsNumeric(rd("colli")) Then
                                If rd("colli") > 0 Then
                                    ' For packaging-only lines the net weight is replaced by colli
                                    ' when colli > 0. saldoqta then counts boxes for those rows,
                                    ' so 10 colli add 10.
                                    .peso_netto = rd("colli")
                                End If
                            End If
                        End If
                        ' Example: dsart X with packaging Y gives X, a line break, then "Imballo:
                        ' Y".
                        If rd("fkart1") > 0 And rd("dsart").ToString <> "" And rd("fk_tipoimballo") > 0 And rd("descrizione_imballo").ToString <> "" Then
                            .descrizione_articolo = rd("dsart").ToString()
                            .descrizione_articolo = .descrizione_articolo & vbCrLf & "Imballo: " & rd("descrizione_imballo").ToString()
                        End If
                        If IsNumeric(rd("pznet")) Then
                            .prezzo_netto = rd("pznet")
                        Else
                            .prezzo_netto = 0
                        End If
                        ' Code and description are joined with a dash, so code 22 with description
                        ' ordinaria shows "22-ordinaria". With both NULL the field is just "-".
                        .descrizione_iva = rd("cdiva").ToString & "-" & rd("descrizione_iva").ToString
                        ' colli is read again here. For packaging-only lines with colli above 0,
                        ' peso_netto already holds the same value from above.
                        If IsNumeric(rd("colli")) Then
                            .colli = rd("colli")
                        Else
                            .colli = 0
                        End If
                        If IsNumeric(rd("colli1")) Then
                            .colli1 = rd("colli1")
                        Else
                            .colli1 = 0
                        End If
                        If IsNumeric(rd("pedane")) Then
                            .pedane = rd("pedane")
                        Else
                            .pedane = 0
                        End If
                        If IsNumeric(rd("importo_netto")) Then
                            .importo_netto = rd("importo_netto")
                        Else
                            .importo_netto = 0
                        End If
                        .um = rd("um").ToString()
                        ' Pallet details are appended only when pallets, colli and colli per
                        ' pallet are all positive. For example, 2 pallets of 40 give "Ped.:
                        ' 2X40=80".
                        If IsNumeric(rd("pedane")) And IsNumeric(rd("colli")) And IsNumeric(rd("colli1")) Then
                            If (rd("pedane") > 0) And (rd("colli") > 0) And (rd("colli1") > 0) Then
                                .descrizione_articolo = .descrizione_articolo & vbCrLf & "Ped.: " & rd("pedane") & "X" & rd("colli1") & "=" & rd("colli")
                                If rd("dsped").ToString <> "" Then
                                    .descrizione_articolo = .descrizione_articolo & vbCrLf & "Tipo pedane: " & rd("dsped").ToString
                                End If

                            End If
                        End If
                        ' Position and plate are appended only to a line that already has a
                        ' description. Lot, agent and carrier lines below are appended
                        ' unconditionally.
                        If .descrizione_articolo <> "" Then
                            If rd("pos1").ToString() <> "" Then
                                .descrizione_articolo = .descrizione_articolo & vbCrLf & "Posizione: " & rd("pos1").ToString()
                            End If
                            If rd("targa1").ToString() <> "" Then
                                .descrizione_articolo = .descrizione_articolo & vbCrLf & "Targa: " & rd("targa1").ToString()
                            End If
                        End If
                        ' The lot code comes from the line's codlotto column, while Proveniente da
                        ' comes from the party of the lot record linked through fklottoconf.
                        .codice_lotto = rd("codlotto").ToString
                        If .codice_lotto <> "" Then
                            .descrizione_articolo = .descrizione_articolo & vbCrLf & "Lotto: " & .codice_lotto
                            If rd("dnlotto").ToString <> "" Then
                                .descrizione_articolo = .descrizione_articolo & vbCrLf & "Proveniente da: " & rd("dnlotto").ToString
                            End If
                        End If
                        ' Agent and carrier come from the header, so every line of one document
                        ' repeats them.
                        If rd("agz").ToString <> "" Then
                            .descrizione_articolo = .descrizione_articolo & vbCrLf & "Agente: " & rd("agz").ToString
                        End If
                        If rd("dntrasp").ToString <> "" Then
                            .descrizione_articolo = .descrizione_articolo & vbCrLf & "Trasportatore: " & rd("dntrasp").ToString
                        End If
                        ' In this mode the whole built text is replaced by articoli.descrizione.
                        ' Lines without an article then get an empty description and are dropped
                        ' below, so packaging-only lines disappear from both the listing and the
                        ' balances.
                        If obj.attivasoloarticolo Then
                            obji.descrizione_articolo = rd("descart").ToString
                        End If

                    End With
                    ' Only rows with a description are kept. Rows dropped here neither appear nor
                    ' move saldo or saldoqta.
                    If obji.descrizione_articolo <> "" Then
                        ' The opening balances are computed once, at the first row kept, using
                        ' that row's date and the connection already open. For example, saldoprima
                        ' returns 1000 and the first row is an attive invoice of 100 + 22 imposta,
                        ' so saldo becomes 1122.
                        If conta = 0 Then
                            ' The opening balances use the first kept row's date, not dal, and
                            ' saldoprima applies none of the listing filters. Example: dal is the
                            ' 1st but the first kept row is dated the 3rd, so documents of the 1st
                            ' and 2nd enter the opening balance.
                            If obj.riporto_saldo_euro Then
                                _saldo = saldoprima(rd("dtdoc"), cn)
                            End If
                            If obj.riporto_saldo_qta Then
                                ' With attiva_ricerca_saldo_prodotto, the quantity opening balance
                                ' is limited to the first kept row's article. If that row is
                                ' packaging-only, fkart1 is 0 and saldoprimaqta counts every
                                ' article.
                                If obj.attiva_ricerca_saldo_prodotto Then
                                    _saldoqta = saldoprimaqta(rd("dtdoc"), rd("fkart1"), cn)
                                Else
                                    _saldoqta = saldoprimaqta(rd("dtdoc"), 0, cn)
                                End If
                            End If
                        End If
                        'qua inserisci quelli che si sommano
                        If rd("attive") = True Then
                            ' Within attive types, type 8 moves the balances the opposite way and
                            ' the row shows negative values. Example: saldo 1000 and a type 8 line
                            ' with importo_netto 100, imposta 22 and peso_netto 50 give saldo 878,
                            ' and the row shows -122 and -50.
                            If rd("fktpdc") = 8 Then

                                ' When importo_netto or imposta is NULL, the row is still listed,
                                ' but neither balance moves and importo_ivato keeps whatever the
                                ' new object holds.
                                If IsNumeric(rd("importo_netto")) And IsNumeric(rd("imposta")) Then
                                    obji.importo_ivato = rd("importo_netto") + rd("imposta")
                                    _saldo = _saldo - obji.importo_ivato
                                    obji.importo_ivato = obji.importo_ivato * -1
                                    _saldoqta = _saldoqta - obji.peso_netto
                                    obji.peso_netto = obji.peso_netto * -1
                                End If
                            Else
                                If IsNumeric(rd("importo_netto")) And IsNumeric(rd("imposta")) Then
                                    obji.importo_ivato = rd("importo_netto") + rd("imposta")
                                    _saldo = _saldo + obji.importo_ivato
                                    _saldoqta = _saldoqta + obji.peso_netto
                                End If
                            End If
                        End If
                        ' Passive types always subtract and show negative values. A type flagged
                        ' both attive and passive goes through both blocks: a non-8 line of 122 is
                        ' added, then subtracted, so saldo is unchanged and the row shows -122.
                        If rd("passive") = True Then
                            'qua sottrai
                            If IsNumeric(rd("importo_netto")) And IsNumeric(rd("imposta")) Then
                                obji.importo_ivato = rd("importo_netto") + rd("imposta")
                                _saldo = _saldo - obji.importo_ivato
                                obji.importo_ivato = obji.importo_ivato * -1
                                _saldoqta = _saldoqta - obji.peso_netto
                                obji.peso_netto = obji.peso_netto * -1
                            End If
                        End If
                        ' Each row carries the balances after its own movement.
                        obji.saldo = _saldo
                        obji.saldoqta = _saldoqta
                        conta = conta + 1
                        risultato.Add(obji)
                    End If
                    obji = Nothing
                Loop
                ' The return value is set only when rows exist. Otherwise it stays Nothing.
                elenco_righe_movimenti = risultato
            End If
            rd.Close()
            rd = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            ' On error the message is shown, the connection is closed and Nothing is returned.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco_righe_movimenti = Nothing
            cn.Close()
            cn = Nothing
        End Try
        ' Returns the implicit function variable, which holds the list only when rows were read
        ' and is Nothing otherwise.
        Return elenco_righe_movimenti
    End Function
    ''' <summary>
    ''' Amount balance (net + imposta) of all documents dated strictly before datapart. It is the
    ''' attive total minus the passive total minus the type 8 total, each excluding type 8 where
    ''' stated. For example, 5000 − 1200 − 300 = 3500. None of the listing filters apply here. The
    ''' caller's connection is used and left open.
    ''' </summary>
    Private Function saldoprima(ByVal datapart As Date, ByVal c As OleDbConnection) As Double
        'calcola importo ivato perche' riguarda i soli restituibili
        Dim risultato As Double = 0
        Try


            ' The comparison is strictly less-than, so documents on datapart itself count only in
            ' the listing and never twice.
            Dim strsql = "SELECT SUM(importo_netto) AS impnt,SUM(imposta) AS impst FROM (righe_documenti INNER JOIN testata_documenti ON righe_documenti.fk_testata=testata_documenti.id_testata AND righe_documenti.anno=testata_documenti.anno) INNER JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento WHERE testata_documenti.data_documento <#" & datapart.ToString("MM/dd/yyyy") & "# AND tipi_documenti.attv=true AND tipi_documenti.id_tipodoc <>8"
            ' Runs on the caller's connection, which elenco_righe_movimenti passes while its own
            ' reader is still open on it, so the provider must accept this second command. No
            ' transaction is attached.
            Dim cmd As New OleDbCommand()
            cmd.CommandText = strsql
            cmd.Connection = c
            Dim rd As OleDbDataReader = cmd.ExecuteReader()
            Dim _importoivato1 As Double
            Dim _importoivato2 As Double
            Dim _importoivato3 As Double
            If rd.HasRows Then
                rd.Read()
                ' SUM over no rows returns NULL. IsNumeric then fails and that part stays 0, which
                ' also happens when only one of the two sums is NULL.
                If IsNumeric(rd("impnt")) And IsNumeric(rd("impst")) Then
                    ' The sums carry no annota filter, so annotation lines count here even though
                    ' the listing excludes them.
                    _importoivato1 = rd("impnt") + rd("impst")
                End If
            End If
            rd.Close()
            rd = Nothing
            cmd = Nothing

            ' The passive total, again leaving type 8 out so that type 8 is taken only once, in
            ' the third query.
            strsql = "SELECT SUM(importo_netto) AS impnt,SUM(imposta) AS impst FROM (righe_documenti INNER JOIN testata_documenti ON righe_documenti.fk_testata=testata_documenti.id_testata AND righe_documenti.anno=testata_documenti.anno) INNER JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento WHERE testata_documenti.data_documento <#" & datapart.ToString("MM/dd/yyyy") & "# AND tipi_documenti.passv=true AND tipi_documenti.id_tipodoc <>8"
            Dim cmd2 As New OleDbCommand()
            cmd2.CommandText = strsql
            cmd2.Connection = c
            Dim rd2 As OleDbDataReader = cmd2.ExecuteReader()

            If rd2.HasRows Then
                rd2.Read()
                If IsNumeric(rd2("impnt")) And IsNumeric(rd2("impst")) Then
                    _importoivato3 = rd2("impnt") + rd2("impst")
                End If
            End If
            rd2.Close()
            rd2 = Nothing
            cmd2 = Nothing

            ' Type 8 is subtracted whatever its attv and passv flags say, matching how the listing
            ' subtracts a type 8 row of an attive type.
            strsql = "SELECT SUM(importo_netto) AS impnt,SUM(imposta) AS impst FROM (righe_documenti INNER JOIN testata_documenti ON righe_documenti.fk_testata=testata_documenti.id_testata AND righe_documenti.anno=testata_documenti.anno) INNER JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento WHERE testata_documenti.data_documento <#" & datapart.ToString("MM/dd/yyyy") & "# AND tipi_documenti.id_tipodoc =8"
            Dim cmd3 As New OleDbCommand()
            cmd3.CommandText = strsql
            cmd3.Connection = c
            Dim rd3 As OleDbDataReader = cmd3.ExecuteReader()

            If rd3.HasRows Then
                rd3.Read()
                If IsNumeric(rd3("impnt")) And IsNumeric(rd3("impst")) Then
                    _importoivato2 = rd3("impnt") + rd3("impst")
                End If
            End If
            rd3.Close()
            rd3 = Nothing
            cmd3 = Nothing


            risultato = _importoivato1 - _importoivato3 - _importoivato2
        Catch ex As Exception
            ' Any error returns 0 after the message, so the listing continues with a zero opening
            ' balance.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            risultato = 0
        End Try
        saldoprima = risultato
        Return saldoprima
    End Function
    ''' <summary>
    ''' Net-weight counterpart of saldoprima, using the same three sums and subtraction. For
    ''' example, 800 − 150 − 50 = 600.
    ''' </summary>
    Private Function saldoprimaqta(ByVal datapart As Date, ByVal idprod As Integer, ByVal c As OleDbConnection) As Double
        Dim risultato As Double = 0
        Try


            Dim strsql As String = "SELECT SUM(peso_netto) AS qta1 FROM (righe_documenti INNER JOIN testata_documenti ON righe_documenti.fk_testata=testata_documenti.id_testata AND righe_documenti.anno=testata_documenti.anno) INNER JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento WHERE testata_documenti.data_documento <#" & datapart.ToString("MM/dd/yyyy") & "# AND tipi_documenti.attv=true AND tipi_documenti.id_tipodoc <>8"
            ' idprod 0 means all articles. A nonzero id restricts the attive sum and the passive
            ' sum to that article.
            If idprod <> 0 Then
                strsql = strsql & " AND righe_documenti.fk_articolo=" & idprod
            End If
            Dim cmd As New OleDbCommand()
            cmd.CommandText = strsql
            cmd.Connection = c
            Dim rd As OleDbDataReader = cmd.ExecuteReader()
            Dim _qta1 As Double
            Dim _qta2 As Double
            Dim _qta3 As Double
            If rd.HasRows Then
                rd.Read()
                If IsNumeric(rd("qta1")) Then
                    _qta1 = rd("qta1")
                End If
            End If
            rd.Close()
            rd = Nothing
            cmd = Nothing

            strsql = ""
            strsql = "SELECT SUM(peso_netto) AS qta1 FROM (righe_documenti INNER JOIN testata_documenti ON righe_documenti.fk_testata=testata_documenti.id_testata AND righe_documenti.anno=testata_documenti.anno) INNER JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento WHERE testata_documenti.data_documento <#" & datapart.ToString("MM/dd/yyyy") & "# AND tipi_documenti.passv=true AND tipi_documenti.id_tipodoc <>8"
            If idprod <> 0 Then
                strsql = strsql & " AND righe_documenti.fk_articolo=" & idprod
            End If

            Dim cmd2 As New OleDbCommand()
            cmd2.CommandText = strsql
            cmd2.Connection = c
            Dim rd2 As OleDbDataReader = cmd2.ExecuteReader()

            If rd2.HasRows Then
                rd2.Read()
                If IsNumeric(rd2("qta1")) Then
                    _qta3 = rd2("qta1")
                End If
            End If
            rd2.Close()
            rd2 = Nothing
            cmd2 = Nothing

            ' The type 8 sum has no article condition, so even with idprod set, the type 8 weight
            ' of every article is subtracted.
            strsql = "SELECT SUM(peso_netto) AS qta1 FROM (righe_documenti INNER JOIN testata_documenti ON righe_documenti.fk_testata=testata_documenti.id_testata AND righe_documenti.anno=testata_documenti.anno) INNER JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento WHERE testata_documenti.data_documento <#" & datapart.ToString("MM/dd/yyyy") & "# AND tipi_documenti.id_tipodoc =8"
            Dim cmd3 As New OleDbCommand()
            cmd3.CommandText = strsql
            cmd3.Connection = c
            Dim rd3 As OleDbDataReader = cmd3.ExecuteReader()

            If rd3.HasRows Then
                rd3.Read()
                If IsNumeric(rd3("qta1")) Then
                    _qta2 = rd3("qta1")
                End If
            End If
            rd3.Close()
            rd3 = Nothing
            cmd3 = Nothing


            risultato = _qta1 - _qta3 - _qta2
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            risultato = 0
        End Try
        saldoprimaqta = risultato
        Return saldoprimaqta
    End Function
    ''' <summary>
    ''' Intrastat detail of lines dated between dal and al, keeping only lines with a VAT id and not
    ''' marked as annotations. There is no Try block, so database errors reach the caller.
    ''' </summary>
    Public Function elenco_intrastat(ByVal dal As Date, ByVal al As Date, ByVal obj As tabella_righe_documenti) As List(Of tabella_righe_documenti)
        ' Stays Nothing when the query returns no rows at all.
        Dim risultato As List(Of tabella_righe_documenti) = Nothing
        ' testata_documenti is joined six times under aliases t1 to t6, always on the same key, so
        ' every alias returns the same header row. A line without a header has a NULL date and
        ' fails the BETWEEN.
        query = "SELECT t1.data_documento AS dtdoc,t2.numero_documento AS nmdoc,t3.lettera AS ltdoc,t4.denominazione AS dnanag,descrizione_articolo AS dsart,peso_lordo AS pslrd,peso_netto AS psnet,prezzo_netto AS pznet,cod_iva AS cdiva,a1.nmcl AS nmcl1,colli,fk_articolo,um,importo_netto,t5.fk_anagrafica AS fkanag,righe_documenti.fk_iva AS fkiv,annota,t6.fk_tipodocumento AS fktpdc FROM ((((((righe_documenti  LEFT JOIN testata_documenti AS t1 ON righe_documenti.fk_testata=t1.id_testata AND righe_documenti.anno=t1.anno) LEFT JOIN testata_documenti AS t2 ON righe_documenti.fk_testata=t2.id_testata AND righe_documenti.anno=t2.anno) LEFT JOIN testata_documenti AS t3 ON righe_documenti.fk_testata=t3.id_testata AND righe_documenti.anno=t3.anno) LEFT JOIN testata_documenti AS t4 ON righe_documenti.fk_testata=t4.id_testata AND righe_documenti.anno=t4.anno) LEFT JOIN articoli AS a1 ON a1.id_prodotto=righe_documenti.fk_articolo) LEFT JOIN testata_documenti AS t5 ON righe_documenti.fk_testata=t5.id_testata AND righe_documenti.anno=t5.anno) LEFT JOIN testata_documenti AS t6 ON righe_documenti.fk_testata=t6.id_testata AND righe_documenti.anno=t6.anno WHERE t1.data_documento BETWEEN  #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "#"
        ' The party and type filters use the t5 and t6 aliases, which point at the same header row
        ' as t1.
        If obj.fk_anagrafica > 0 Then
            query = query & " AND t5.fk_anagrafica=" & obj.fk_anagrafica
        End If
        If obj.fk_iva > 0 Then
            query = query & " AND righe_documenti.fk_iva=" & obj.fk_iva
        End If
        If obj.fk_tipodoc > 0 Then
            query = query & " AND t6.fk_tipodocumento=" & obj.fk_tipodoc
        End If
        Dim cn As OleDbConnection = New OleDbConnection()
        cn.ConnectionString = stringa_di_connesione
        cn.Open()
        Dim cmd As OleDbCommand = New OleDbCommand()
        cmd.Connection = cn
        cmd.CommandText = query
        Dim rd As OleDbDataReader = cmd.ExecuteReader()
        If rd.HasRows Then
            Dim lstrighe As List(Of tabella_righe_documenti) = New List(Of tabella_righe_documenti)
            Do While rd.Read
                ' The VAT and annotation filter is applied here while reading, not in the SQL.
                If rd("fkiv") > 0 And rd("annota") = False Then
                    Dim obji As tabella_righe_documenti = New tabella_righe_documenti()
                    With obji
                        ' dtdoc needs no guard, because rows with a NULL date already failed the
                        ' BETWEEN.
                        .data = rd("dtdoc")
                        .numero = rd("nmdoc")
                        .lettera = rd("ltdoc").ToString()
                        .descrizione_anagrafica = rd("dnanag").ToString()
                        .descrizione_articolo = rd("dsart").ToString()
                        ' The nomenclature code comes from articoli.nmcl through the line's
                        ' fk_articolo. Lines without an article get an empty code.
                        .codice_nomeclatore = rd("nmcl1").ToString()
                        If IsNumeric(rd("pslrd")) Then
                            .peso_lordo = rd("pslrd")
                        Else
                            .peso_lordo = 0
                        End If
                        If IsNumeric(rd("psnet")) Then
                            .peso_netto = rd("psnet")
                        Else
                            .peso_netto = 0
                        End If
                        If IsNumeric(rd("pznet")) Then
                            .prezzo_netto = rd("pznet")
                        Else
                            .prezzo_netto = 0
                        End If
                        .codice_iva = rd("cdiva").ToString
                        If IsNumeric(rd("colli")) Then
                            .colli = rd("colli")
                        Else
                            .colli = 0
                        End If
                        If IsNumeric(rd("fk_articolo")) Then
                            .fk_articolo = rd("fk_articolo")
                        Else
                            .fk_articolo = 0
                        End If
                        If IsNumeric(rd("importo_netto")) Then
                            .importo_netto = rd("importo_netto")
                        Else
                            .importo_netto = 0
                        End If
                        .um = rd("um").ToString()
                        ' fkanag comes from the header through t5. IsNumeric turns a NULL party
                        ' into 0.
                        If IsNumeric(rd("fkanag")) Then
                            .fk_anagrafica = rd("fkanag")
                        Else
                            .fk_anagrafica = 0
                        End If
                    End With
                    lstrighe.Add(obji)
                    obji = Nothing
                End If
            Loop
            ' Returns Nothing when the query has no rows, but an empty list when rows exist and
            ' all are filtered out.
            risultato = lstrighe
        End If
        rd.Close()
        rd = Nothing
        cmd.Dispose()
        cmd = Nothing
        cn.Close()
        cn.Dispose()
        cn = Nothing
        elenco_intrastat = risultato
        Return elenco_intrastat
    End Function
    ''' <summary>
    ''' Groups lines of attive document types dated between dal and al by nomenclature code, party
    ''' name, VAT number, document type, province and type id, summing importo_netto and peso_netto.
    ''' Groups coded "00000000" are then appended or folded into other rows. Returns Nothing when
    ''' nothing matches, when no final row remains, or after showing an error.
    ''' </summary>
    Public Function elenco_intrastat_raggruppato_attivo(ByVal dal As Date, ByVal al As Date, ByVal obj As tabella_righe_documenti) As List(Of tabella_righe_documenti)
        Dim risultato As List(Of tabella_righe_documenti) = Nothing
        Try

            ' The INNER JOINs drop lines without an article or whose header party is missing, and
            ' articoli.nmcl <>'' drops articles whose code is empty or NULL.
            query = "SELECT articoli.nmcl AS nm,anagrafica.denominazione AS dnanag,anagrafica.partita_iva AS piva,tipi_documenti.descrizione_documento AS tpdc,anagrafica.prov AS pv,testata_documenti.fk_tipodocumento AS fktpdc,SUM(importo_netto) AS impnt ,SUM(peso_netto) AS psnt  FROM (((righe_documenti  INNER JOIN testata_documenti ON testata_documenti.id_testata=righe_documenti.fk_testata AND testata_documenti.anno=righe_documenti.anno) INNER JOIN articoli ON righe_documenti.fk_articolo=articoli.id_prodotto) INNER JOIN anagrafica ON testata_documenti.fk_anagrafica=anagrafica.id_anagrafica) INNER JOIN tipi_documenti ON testata_documenti.fk_tipodocumento=tipi_documenti.id_tipodoc WHERE testata_documenti.data_documento BETWEEN  #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "# AND tipi_documenti.attv=true AND articoli.nmcl <>''"
            If obj.fk_anagrafica > 0 Then
                ' fkanag1 is the line's own party column (righe_documenti, as created by
                ' crea_tabella), not testata_documenti.fk_anagrafica, which the join uses.
                query = query & " AND fkanag1=" & obj.fk_anagrafica
            End If
            If obj.fk_iva > 0 Then
                query = query & " AND righe_documenti.fk_iva=" & obj.fk_iva
            End If
            If obj.fk_tipodoc > 0 Then
                query = query & " AND testata_documenti.fk_tipodocumento=" & obj.fk_tipodoc
            End If
            ' Every selected non-aggregate column is in the GROUP BY, so one row comes back per
            ' distinct combination. The same VAT number can appear in several rows when name,
            ' province or code differ.
            query = query & " GROUP BY articoli.nmcl,anagrafica.denominazione,anagrafica.partita_iva,tipi_documenti.descrizione_documento,anagrafica.prov,testata_documenti.fk_tipodocumento"
            Dim cn As OleDbConnection = New OleDbConnection()
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As OleDbCommand = New OleDbCommand()
            cmd.Connection = cn
            cmd.CommandText = query
            Dim rd As OleDbDataReader = cmd.ExecuteReader()
            ' lstrighe receives every group, including those coded "00000000". lstdefinitiva
            ' receives only the others and becomes the result.
            Dim lstrighe As New List(Of tabella_righe_documenti)
            If rd.HasRows Then
                Dim lstdefinitiva As List(Of tabella_righe_documenti) = New List(Of tabella_righe_documenti)
                Do While rd.Read
                    Dim obji As tabella_righe_documenti = New tabella_righe_documenti()
                    With obji
                        .codice_nomeclatore = rd("nm").ToString()
                        .partita_iva = rd("piva").ToString()
                        .tipo_documento = rd("tpdc").ToString
                        .peso_netto = rd("psnt")
                        ' A group whose total weight is 0 is reported with weight 1.
                        If .peso_netto = 0 Then
                            .peso_netto = 1
                        End If
                        .descrizione_anagrafica = rd("dnanag").ToString()
                        .importo_netto = rd("impnt")
                        .provincia = rd("pv").ToString
                        .fk_tipodoc = rd("fktpdc")
                    End With
                    lstrighe.Add(obji)
                    ' Groups with code "00000000" are held back from the final list and handled in
                    ' the loop below.
                    If obji.codice_nomeclatore <> "00000000" Then
                        lstdefinitiva.Add(obji)
                    End If

                    obji = Nothing
                Loop
                ' Held-back groups of types 8 and 9 are added as rows of their own. For other
                ' types, the amount is added to the first final row with the same VAT number and
                ' type, and the row is dropped when no such row exists. For example, customer X
                ' type 2 with code A at 1000 and "00000000" at 200 gives a single A row of 1200
                ' with A's weight unchanged.
                For i = 0 To lstrighe.Count - 1
                    ' Held-back groups of types 8 and 9 become final rows with their own amount
                    ' and weight. For other types only the amount is carried over, and the
                    ' held-back group's weight is discarded.
                    Select Case lstrighe(i).fk_tipodoc
                        Case 8
                            If lstrighe(i).codice_nomeclatore = "00000000" Then
                                Dim objaggiuntorigaresa As New tabella_righe_documenti
                                objaggiuntorigaresa = lstrighe(i)
                                lstdefinitiva.Add(objaggiuntorigaresa)
                                objaggiuntorigaresa = Nothing
                            End If
                        Case 9
                            If lstrighe(i).codice_nomeclatore = "00000000" Then
                                Dim objaggiuntonotacredito As New tabella_righe_documenti
                                objaggiuntonotacredito = lstrighe(i)
                                lstdefinitiva.Add(objaggiuntonotacredito)
                                objaggiuntonotacredito = Nothing
                            End If
                        Case Else
                            If lstrighe(i).codice_nomeclatore = "00000000" Then
                                ' The search covers only rows already in the final list: real
                                ' codes plus any type 8 or 9 rows added earlier in this loop.
                                For k = 0 To lstdefinitiva.Count - 1
                                    ' Only VAT number and type are compared, not party name or
                                    ' nomenclature code, and the first match in list order takes
                                    ' the whole amount. This branch never handles types 8 or 9, so
                                    ' rows of those types appended above can never match here.
                                    If (lstdefinitiva(k).partita_iva = lstrighe(i).partita_iva) And (lstdefinitiva(k).fk_tipodoc = lstrighe(i).fk_tipodoc) Then
                                        lstdefinitiva(k).importo_netto = lstdefinitiva(k).importo_netto + lstrighe(i).importo_netto
                                        Exit For
                                    End If

                                Next
                            End If
                    End Select
                Next
                ' A result made only of "00000000" groups of other types, none of which found a
                ' partner, is empty and is returned as Nothing.
                If lstdefinitiva.Count > 0 Then
                    elenco_intrastat_raggruppato_attivo = lstdefinitiva
                Else
                    elenco_intrastat_raggruppato_attivo = Nothing
                End If


            End If
            rd.Close()
            rd = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            ' When the query had no rows, the function variable was never set, so Nothing is
            ' returned.
            Return elenco_intrastat_raggruppato_attivo
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Deletes every warehouse entry of one document line, matched on header, line and year, and
    ''' commits. Returns False and shows the error on failure.
    ''' </summary>
    Public Function rimuovi_righe_movimenti_da_magazzino(ByVal obj As tabella_righe_documenti) As Boolean
        Dim risultato As Boolean = False

        Dim objTransaction As OleDbTransaction = Nothing
        Try
            Dim cn As New OleDbConnection()
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            ' The transaction wraps a single DELETE. It commits the DELETE as one unit and gives
            ' the Catch something to roll back.
            objTransaction = cn.BeginTransaction()

            Dim cmd As New OleDbCommand()
            cmd.Connection = cn
            ' Parameters bind by position, so the placeholder spelled
            ' @magazzino.fk_testata_documento receives the first parameter added below.
            query = "DELETE FROM magazzino  WHERE magazzino.fk_testata_documento=@magazzino.fk_testata_documento AND fk_rigo_documento=@fk_rigo_documento AND anno=@anno"
            aggiungi_parametro(cmd, "@fk_testata_documento", OleDbType.Integer, obj.fk_testata)
            aggiungi_parametro(cmd, "@fk_rigo_documento", OleDbType.Integer, obj.id_riga)
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
            cmd.CommandText = query
            cmd.Transaction = objTransaction
            ' Every entry with these three keys is removed, whether there are several or none.
            ' Zero matches is not an error and still returns True.
            cmd.ExecuteNonQuery()
            objTransaction.Commit()
            cmd.Dispose()
            cmd = Nothing

            objTransaction.Dispose()
            objTransaction = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            risultato = True
        Catch ex As Exception
            ' Rollback runs only when the transaction was begun. An error while opening the
            ' connection skips it.
            If objTransaction IsNot Nothing Then objTransaction.Rollback()
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")

        End Try

        Return risultato
    End Function
    ''' <summary>
    ''' Inserts objrighe with the id_riga and fk_testata it already carries, since no new id is
    ''' generated here. When objmag.usa_magazzino_da_documenti is set, one warehouse entry is also
    ''' written in the same transaction. If anything fails, both messages are shown and the
    ''' transaction is rolled back.
    ''' </summary>
    Public Function duplica_documento(ByVal objrighe As tabella_righe_documenti, ByVal objmag As tabella_movimenti_magazzino) As Boolean
        Dim risultato As Boolean = False
        Dim cn As New OleDbConnection(stringa_di_connesione)
        cn.ConnectionString = stringa_di_connesione
        cn.Open()
        Dim objtransaction As OleDbTransaction = Nothing
        ' The connection and transaction are opened before the Try, so a failure there is thrown
        ' to the caller without either message.
        objtransaction = cn.BeginTransaction()
        Try
            Dim fk As Byte = 0
            Dim cmdtestata As New OleDbCommand()
            cmdtestata.Connection = cn


            Dim cmdI As New OleDbCommand()
            cmdI.Connection = cn
            query = "INSERT INTO righe_documenti (id_riga,fk_testata,codice_articolo,descrizione_articolo,um,qta,prezzo_netto,sconto,importo_netto,iva,importo_ivato,fk_articolo,anno,codlotto,peso_lordo,fk_tipoimballo,descrizione_imballo,colli,peso_netto,fk_iva,cod_iva,descrizione_iva,imposta,fk_recipiente,annota,annata,fkregistro,fknomeclatore,fklottoconf,pedane,colli1,contcolli,pzacq,utile_rigo,note_rigo,pzord,utileperc_rigo,impnettoacq,tipofatt1,psntcas,pslrdcas,pos1,targa1,rigoddt,testataddt,annoddt,ltrec,fkped) VALUES (@id_riga,@fk_testata,@codice_articolo,@descrizione_articolo,@um,@qta,@prezzo_netto,@sconto,@importo_netto,@iva,@importo_ivato,@fk_articolo,@anno,@codlotto,@peso_lordo,@fk_tipoimballo,@descrizione_imballo,@colli,@peso_netto,@fk_iva,@cod_iva,@descrizione_iva,@imposta,@fk_recipiente,@annota,@annata,@fkregistro,@fknomeclatore,@fklottoconf,@pedane,@colli1,contcolli,@pzacq,@utile_rigo,@note_rigo,@pzord,@utileperc_rigo,@impnettoacq,@tipofatt1,@psntcas,@pslrdcas,@pos1,@targa1,@rigoddt,@testataddt,@annoddt,@ltrec,@fkped)"
            aggiungi_parametro(cmdI, "@id_riga", OleDbType.Integer, objrighe.id_riga)
            aggiungi_parametro(cmdI, "@fk_testata", OleDbType.Integer, objrighe.fk_testata)
            aggiungi_parametro(cmdI, "@codice_articolo", OleDbType.VarChar, objrighe.codice_articolo & "")
            aggiungi_parametro(cmdI, "@descrizione_articolo", OleDbType.VarChar, objrighe.descrizione_articolo & "")
            aggiungi_parametro(cmdI, "@um", OleDbType.VarChar, objrighe.um & "")
            aggiungi_parametro(cmdI, "@qta", OleDbType.Double, objrighe.qta)
            aggiungi_parametro(cmdI, "@prezzo_netto", OleDbType.Double, objrighe.prezzo_netto)
            aggiungi_parametro(cmdI, "@sconto", OleDbType.VarChar, objrighe.sconto & "")
            aggiungi_parametro(cmdI, "@importo_netto", OleDbType.Double, objrighe.importo_netto)
            aggiungi_parametro(cmdI, "@iva", OleDbType.Double, objrighe.iva)
            aggiungi_parametro(cmdI, "@importo_ivato", OleDbType.Double, objrighe.importo_ivato)
            aggiungi_parametro(cmdI, "@fk_articolo", OleDbType.VarChar, objrighe.fk_articolo)
            aggiungi_parametro(cmdI, "@anno", OleDbType.Integer, objrighe.anno)
            aggiungi_parametro(cmdI, "@codlotto", OleDbType.VarChar, objrighe.codice_lotto & "")
            aggiungi_parametro(cmdI, "@peso_lordo", OleDbType.Double, objrighe.peso_lordo)
            aggiungi_parametro(cmdI, "@fk_tipoimballo", OleDbType.Integer, objrighe.fk_imballo)
            aggiungi_parametro(cmdI, "@descrizione_imballo", OleDbType.VarChar, objrighe.descrizione_imballo & "")
            aggiungi_parametro(cmdI, "@colli", OleDbType.Double, objrighe.colli)
            aggiungi_parametro(cmdI, "@peso_netto", OleDbType.Double, objrighe.peso_netto)
            aggiungi_parametro(cmdI, "@fk_iva", OleDbType.Integer, objrighe.fk_iva)
            aggiungi_parametro(cmdI, "@cod_iva", OleDbType.VarChar, objrighe.codice_iva & "")
            aggiungi_parametro(cmdI, "@descrizione_iva", OleDbType.VarChar, objrighe.descrizione_iva & "")
            aggiungi_parametro(cmdI, "@imposta", OleDbType.Double, objrighe.imposta)
            aggiungi_parametro(cmdI, "@fk_recipiente", OleDbType.Integer, objrighe.fk_recipiente)
            ' The annotation flag is stored from objrighe.note, the same property the loaders fill
            ' from annota.
            aggiungi_parametro(cmdI, "@annota", OleDbType.Boolean, objrighe.note)
            aggiungi_parametro(cmdI, "@annata", OleDbType.VarChar, objrighe.annata & "")
            aggiungi_parametro(cmdI, "@fkregistro", OleDbType.Integer, objrighe.fkregistro)
            aggiungi_parametro(cmdI, "@fknomeclatore", OleDbType.Integer, objrighe.fk_nomeclatore)
            aggiungi_parametro(cmdI, "@fklottoconf", OleDbType.Integer, objrighe.fk_lotto_confezionato)
            aggiungi_parametro(cmdI, "@pedane", OleDbType.Double, objrighe.pedane)
            aggiungi_parametro(cmdI, "@colli1", OleDbType.Double, objrighe.colli1)
            aggiungi_parametro(cmdI, "@contcolli", OleDbType.Boolean, objrighe.conteggio_acolli)
            aggiungi_parametro(cmdI, "@pzacq", OleDbType.Double, objrighe.prezzo_acquisto)
            aggiungi_parametro(cmdI, "@utile_rigo", OleDbType.Double, objrighe.utile_rigo)
            aggiungi_parametro(cmdI, "@note_rigo", OleDbType.VarChar, objrighe.note_rigo & "")
            aggiungi_parametro(cmdI, "@pzord", OleDbType.Double, objrighe.prezzo_ordine)
            aggiungi_parametro(cmdI, "@utileperc_rigo", OleDbType.Double, objrighe.utile_percentuale)
            aggiungi_parametro(cmdI, "@impnettoacq", OleDbType.Double, objrighe.importo_netto_acquisto)
            aggiungi_parametro(cmdI, "@tipofatt1", OleDbType.VarChar, objrighe.tipo_fatturato & "")
            aggiungi_parametro(cmdI, "@psntcas", OleDbType.Double, objrighe.peso_netto_cassetta)
            aggiungi_parametro(cmdI, "@pslrdcas", OleDbType.Double, objrighe.peso_lordo_cassetta)
            aggiungi_parametro(cmdI, "@pos1", OleDbType.VarChar, objrighe.posizione & "")
            aggiungi_parametro(cmdI, "@targa1", OleDbType.VarChar, objrighe.targa & "")
            aggiungi_parametro(cmdI, "@rigoddt", OleDbType.Integer, objrighe.rigo_ddt)
            aggiungi_parametro(cmdI, "@testataddt", OleDbType.Integer, objrighe.testata_ddt)
            aggiungi_parametro(cmdI, "@annoddt", OleDbType.Integer, objrighe.anno_ddt)
            aggiungi_parametro(cmdI, "@ltrec", OleDbType.VarChar, objrighe.id_lotto_recipiente & "")
            aggiungi_parametro(cmdI, "@fkped", OleDbType.Integer, objrighe.fk_pedana)
            cmdI.CommandText = query
            cmdI.Transaction = objtransaction
            fk = cmdI.ExecuteNonQuery()
            cmdI = Nothing
            Dim objtmagazzino As tabella_nomeclatore_magazzino
            ' Without usa_magazzino_da_documenti, only the document line is inserted and
            ' committed.
            If objmag.usa_magazzino_da_documenti Then
                objtmagazzino = New tabella_nomeclatore_magazzino
                If objmag.fk_nomeclatore <> 0 Then
                    objtmagazzino.id_nomeclatore = objmag.fk_nomeclatore
                    ' The nomenclature and movement managers are built from the connection string
                    ' only. They are given neither cn nor this transaction.
                    Dim objmanagernomeclatoremagazzino As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                    objtmagazzino = objmanagernomeclatoremagazzino.dettagli_record(objtmagazzino)
                    objmanagernomeclatoremagazzino = Nothing
                End If
                Dim objmagazzino1 As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                ' The operation number comes from the movements manager for objmag.anno, outside
                ' this transaction, and is written into the nop column.
                Dim nop As Integer = objmagazzino1.contatore_numero_operazione(objmag.anno)

                objmagazzino1 = Nothing
                cmdI = New OleDbCommand
                cmdI.Connection = cn
                ' This INSERT stops at dataop1, so colore, taglia, barcode1, confezionato,
                ' caricoimb, scaricoimb, fktracciaimb and fksottoimballom are not written and take
                ' the table's defaults, unlike the entries built by sistema_magazzino.
                query = "INSERT INTO magazzino (id_magazzino,data,data_operazione,ndoc,fktipodoc,fk_anagrafica,denominazione_anagrafica,codice_anagrafica,fk_articolo,codice_articolo,descrizione_articolo,um,carico,scarico,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,anno,fk_listino,annotazione,fk_magazzino,cod_lotto,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,fk_cultivar,fk_registro,fk_recipiente,annata,lotto_carico,fk_nomeclatore,id_operazione_precedente,fk_lotto_confezionato,nop,fk_recdest,fk_magdest,fk_lotto_confezionamento_dest,nopsian,ctz,incvz,fkcommittente,fatturato,pagato,fkimballo,collic,collis,pdne,collitot,fkivart,poszn,targa,fkfd,idltrec,idop_causale,dataop1) VALUES (@id_magazzino,@data,@data_operazione,@ndoc,@fktipodoc,@fk_anagrafica,@denominazione_anagrafica,@codice_anagrafica,@fk_articolo,@codice_articolo,@descrizione_articolo,@um,@carico,@scarico,@prezzo_netto,@iva,@causale_documento,@fk_testata_documento,@fk_rigo_documento,@anno,@fk_listino,@annotazione,@fk_magazzino,@cod_lotto,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@fk_cultivar,@fk_registro,@fk_recipiente,@annata,@lotto_carico,@fk_nomeclatore,@id_operazione_precedente,@fk_lotto_confezionato,@nop,@fk_recdest,@fk_magdest,@fk_lotto_confezionamento_dest,@nopsian,@ctz,@incvz,@fkcommittente,@fatturato,@pagato,@fkimballo,@collic,@collis,@pdne,@collitot,@fkivart,@poszn,@targa,@fkfd,@idltrec,@idop_causale,@dataop1)"
                ' The entry takes the id_magazzino objmag carries, as the line takes its id_riga.
                aggiungi_parametro(cmdI, "@id_magazzino", OleDbType.Integer, objmag.id_magazzino)
                ' When objmag.data_documento is not a date, @data is bound to NULL, which keeps
                ' its position in the parameter list.
                If IsDate(objmag.data_documento) Then
                    aggiungi_parametro(cmdI, "@data", OleDbType.Date, objmag.data_documento)
                Else
                    cmdI.Parameters.AddWithValue("@data", DBNull.Value)

                End If

                ' data_operazione gets no such check, and the same value is used, formatted day
                ' first, for dataop1.
                aggiungi_parametro(cmdI, "@data_operazione", OleDbType.Date, objmag.data_operazione)
                aggiungi_parametro(cmdI, "@ndoc", OleDbType.VarChar, objmag.numero_documento & "")
                aggiungi_parametro(cmdI, "@fktipodoc", OleDbType.Integer, objmag.fk_tipodocumento)
                aggiungi_parametro(cmdI, "@fk_anagrafica", OleDbType.Integer, objmag.fk_anagrafica)
                aggiungi_parametro(cmdI, "@denominazione_anagrafica", OleDbType.VarChar, objmag.denominazione_anagrafica & "")
                aggiungi_parametro(cmdI, "@codice_anagrafica", OleDbType.VarChar, objmag.codice_anagrafica & "")
                aggiungi_parametro(cmdI, "@fk_articolo", OleDbType.Integer, objmag.fk_articolo)
                aggiungi_parametro(cmdI, "@codice_articolo", OleDbType.VarChar, objmag.codice_articolo & "")
                aggiungi_parametro(cmdI, "@descrizione_articolo", OleDbType.VarChar, objmag.descrizione_articolo & "")
                aggiungi_parametro(cmdI, "@um", OleDbType.VarChar, objmag.um & "")
                ' Unlike the rebuild, carico, scarico and the colli columns are taken as objmag
                ' gives them, with no split by the document-type flags.
                aggiungi_parametro(cmdI, "@carico", OleDbType.Double, objmag.carico)
                aggiungi_parametro(cmdI, "@scarico", OleDbType.Double, objmag.scarico)
                aggiungi_parametro(cmdI, "@prezzo_netto", OleDbType.Double, objmag.prezzo_netto)
                aggiungi_parametro(cmdI, "@iva", OleDbType.Double, objmag.iva)
                aggiungi_parametro(cmdI, "@causale_documento", OleDbType.VarChar, objmag.causale_documento & "")
                aggiungi_parametro(cmdI, "@fk_testata_documento", OleDbType.Integer, objmag.fk_testata_documento)
                aggiungi_parametro(cmdI, "@fk_rigo_documento", OleDbType.Integer, objmag.fk_rigo_documento)
                aggiungi_parametro(cmdI, "@anno", OleDbType.Integer, objmag.anno)
                aggiungi_parametro(cmdI, "@fk_listino", OleDbType.Integer, objmag.fk_listino)
                aggiungi_parametro(cmdI, "@annotazione", OleDbType.VarChar, objmag.annotazioni & "")
                aggiungi_parametro(cmdI, "@fk_magazzino", OleDbType.Integer, objmag.fk_magazzino)
                aggiungi_parametro(cmdI, "@cod_lotto", OleDbType.VarChar, objmag.codice_lotto & "")
                aggiungi_parametro(cmdI, "@fk_catsian", OleDbType.Integer, objmag.fk_categoria_sian)
                aggiungi_parametro(cmdI, "@fk_orsian", OleDbType.Integer, objmag.fk_origine_sian)
                aggiungi_parametro(cmdI, "@fk_orspecsian", OleDbType.VarChar, objmag.descrizione_origine_specifica_sian & "")
                aggiungi_parametro(cmdI, "@ps", OleDbType.Boolean, objmag.prima_spremitura)
                aggiungi_parametro(cmdI, "@ef", OleDbType.Boolean, objmag.estratto_freddo)
                aggiungi_parametro(cmdI, "@bio", OleDbType.Boolean, objmag.biologico)
                aggiungi_parametro(cmdI, "@fk_cultivar", OleDbType.Integer, objmag.fk_cultivar)
                aggiungi_parametro(cmdI, "@fk_registro", OleDbType.Integer, objmag.fk_registro)
                aggiungi_parametro(cmdI, "@fk_recipiente", OleDbType.Integer, objmag.fk_recipiente)
                aggiungi_parametro(cmdI, "@annata", OleDbType.VarChar, objmag.annata & "")
                aggiungi_parametro(cmdI, "@lotto_carico", OleDbType.VarChar, objmag.lotto_carico & "")
                aggiungi_parametro(cmdI, "@fk_nomeclatore", OleDbType.Integer, objmag.fk_nomeclatore)
                aggiungi_parametro(cmdI, "@id_operazione_precedente", OleDbType.Integer, objmag.id_operazione_precedente)
                aggiungi_parametro(cmdI, "@fk_lotto_confezionato", OleDbType.Integer, objmag.fk_lotto_confezionato)
                aggiungi_parametro(cmdI, "@nop", OleDbType.Integer, nop)
                nop = nop + 1
                aggiungi_parametro(cmdI, "@fk_recdest", OleDbType.Integer, objmag.fk_rec_destinazione)
                aggiungi_parametro(cmdI, "@fk_magdest", OleDbType.Integer, objmag.fk_idmagazzino_destinazione)
                aggiungi_parametro(cmdI, "@fk_lotto_confezionamento_dest", OleDbType.Integer, objmag.fk_lotto_confezionamento_destinazione)
                ' nopsian is always 0 here.
                aggiungi_parametro(cmdI, "@nopsian", OleDbType.Integer, 0)
                aggiungi_parametro(cmdI, "@ctz", OleDbType.Boolean, objmag.conto_terzi)
                aggiungi_parametro(cmdI, "@incvz", OleDbType.Boolean, objmag.in_conversione)
                aggiungi_parametro(cmdI, "@fkcommittente", OleDbType.Integer, objmag.fkcommittente)
                aggiungi_parametro(cmdI, "@fatturato", OleDbType.Boolean, objmag.fatturato)
                aggiungi_parametro(cmdI, "@pagato", OleDbType.Boolean, objmag.pagato)
                aggiungi_parametro(cmdI, "@fkimballo", OleDbType.Integer, objmag.fkimballo)
                aggiungi_parametro(cmdI, "@collic", OleDbType.Double, objmag.colli_carico)
                aggiungi_parametro(cmdI, "@collis", OleDbType.Double, objmag.colli_scarico)
                aggiungi_parametro(cmdI, "@pdne", OleDbType.Double, objmag.pedane)
                aggiungi_parametro(cmdI, "@collitot", OleDbType.Double, objmag.colli_totali)
                aggiungi_parametro(cmdI, "@fkivart", OleDbType.Integer, objmag.fk_iva)
                aggiungi_parametro(cmdI, "@poszn", OleDbType.VarChar, objmag.posizione & "")
                aggiungi_parametro(cmdI, "@targa", OleDbType.VarChar, objmag.targa & "")
                aggiungi_parametro(cmdI, "@fkfd", OleDbType.Integer, objmag.fkfondo)
                aggiungi_parametro(cmdI, "@idltrec", OleDbType.VarChar, objmag.idlottorec & "")
                ' With a nomenclature, a causal operation number is fetched, stored on objmag and
                ' bound here. The same number is written back after the INSERT. Without a
                ' nomenclature, 0 is bound.
                If objmag.fk_nomeclatore <> 0 Then
                    Dim objmagaz As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                    objmag.cod_operazione_causale = objmagaz.contatore_numero_operazione(objmag.fk_nomeclatore)
                    aggiungi_parametro(cmdI, "@idop_causale", OleDbType.Integer, objmag.cod_operazione_causale)
                    objmagaz = Nothing
                Else
                    aggiungi_parametro(cmdI, "@idop_causale", OleDbType.Integer, 0)
                End If
                aggiungi_parametro(cmdI, "@dataop1", OleDbType.Date, objmag.data_operazione.ToString("dd/MM/yyyy"))
                cmdI.CommandText = query
                cmdI.Transaction = objtransaction
                cmdI.ExecuteNonQuery()
                cmdI = Nothing
                If objmag.fk_nomeclatore <> 0 Then
                    Dim objonc As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                    ' This is called with the nomenclature id and number alone, without this
                    ' connection or transaction.
                    objonc.aggiorna_numero_operazione(objmag.fk_nomeclatore, objmag.cod_operazione_causale)
                    objonc = Nothing
                End If

            End If
            cmdtestata = Nothing

            objtransaction.Commit()
            objtransaction = Nothing
            cn.Close()
            cn = Nothing
            risultato = True
        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' The user is asked to check the warehouse because the counter updates above are not
            ' part of this transaction.
            MsgBox("Verificare se i dati sono stati salvati in magazzino", MsgBoxStyle.Exclamation, "DrateZo")
            ' The rollback comes only after the user has closed both messages.
            objtransaction.Rollback()
            objtransaction = Nothing
            cn.Close()
            cn = Nothing
            risultato = False
        End Try
        Return risultato
    End Function
    ''' <summary>
    ''' Sets prezzo_netto on every warehouse entry matching each item's header, line and year. All
    ''' items are applied in one transaction, all or nothing. An empty list commits without changes.
    ''' </summary>
    Public Sub aggiorna_prezzo_magazzino(ByVal lst_righe As List(Of tabella_movimenti_magazzino))

        Dim cn As New OleDbConnection(stringa_di_connesione)
        cn.ConnectionString = stringa_di_connesione
        cn.Open()
        ' Begun before the Try, so a failure to open or begin is thrown to the caller.
        Dim objtransazione As OleDbTransaction = cn.BeginTransaction()
        Try


            ' A Nothing list throws inside the Try, so the message is shown and the transaction,
            ' with nothing done, is rolled back.
            For i As Int32 = 0 To lst_righe.Count - 1

                Dim cmd As New OleDbCommand()
                cmd.Connection = cn
                ' The parameter order (price, then the three keys) follows the placeholders,
                ' because binding is positional.
                query = "UPDATE magazzino SET prezzo_netto=@prezzo_netto WHERE fk_testata_documento=@fk_testata_documento AND fk_rigo_documento=@fk_rigo_documento AND anno=@anno"
                aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, lst_righe(i).prezzo_netto)
                aggiungi_parametro(cmd, "@fk_testata_documento", OleDbType.Integer, lst_righe(i).fk_testata_documento)
                aggiungi_parametro(cmd, "@fk_rigo_documento", OleDbType.Integer, lst_righe(i).fk_rigo_documento)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, lst_righe(i).anno)
                cmd.CommandText = query
                cmd.Transaction = objtransazione
                ' Each item updates every entry with its three keys. An item that matches no entry
                ' changes nothing and is not an error.
                cmd.ExecuteNonQuery()
                cmd = Nothing

            Next
            objtransazione.Commit()
            objtransazione = Nothing
            cn.Close()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiorna in magazzino")
            ' Rolls back every item, including those updated before the one that failed.
            objtransazione.Rollback()
            cn.Close()
            cn = Nothing
            objtransazione = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Overwrites quantities, colli, price, pallets and total colli of the warehouse entries of
    ''' each item's document line in one transaction, all or nothing. Errors are shown and rolled
    ''' back, not rethrown.
    ''' </summary>
    Public Sub aggiorna_qta_prezzo_colli_magazzino(ByVal lst_righe As List(Of tabella_movimenti_magazzino))

        Dim cn As New OleDbConnection(stringa_di_connesione)
        cn.ConnectionString = stringa_di_connesione
        cn.Open()
        Dim objtransazione As OleDbTransaction = cn.BeginTransaction()
        Try


            ' Same loop and error handling as aggiorna_prezzo_magazzino, but seven columns are
            ' overwritten for each item.
            For i As Int32 = 0 To lst_righe.Count - 1

                Dim cmd As New OleDbCommand()
                cmd.Connection = cn
                ' The ten parameters below follow the SET placeholders and then the WHERE
                ' placeholders, in that order.
                query = "UPDATE magazzino SET carico=@carico,scarico=@scarico,collic=@collic,collis=@collis,prezzo_netto=@prezzo_netto,pdne=@pdne,collitot=@collitot WHERE fk_testata_documento=@fk_testata_documento AND fk_rigo_documento=@fk_rigo_documento AND anno=@anno"
                ' Values are written as given. No direction split or type 8 sign rule is applied
                ' here.
                aggiungi_parametro(cmd, "@carico", OleDbType.Double, lst_righe(i).carico)
                aggiungi_parametro(cmd, "@scarico", OleDbType.Double, lst_righe(i).scarico)
                aggiungi_parametro(cmd, "@collic", OleDbType.Double, lst_righe(i).colli_carico)
                aggiungi_parametro(cmd, "@collis", OleDbType.Double, lst_righe(i).colli_scarico)
                aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, lst_righe(i).prezzo_netto)
                aggiungi_parametro(cmd, "@pdne", OleDbType.Integer, lst_righe(i).pedane)
                aggiungi_parametro(cmd, "@collitot", OleDbType.Double, lst_righe(i).colli_totali)
                aggiungi_parametro(cmd, "@fk_testata_documento", OleDbType.Integer, lst_righe(i).fk_testata_documento)
                aggiungi_parametro(cmd, "@fk_rigo_documento", OleDbType.Integer, lst_righe(i).fk_rigo_documento)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, lst_righe(i).anno)
                cmd.CommandText = query
                cmd.Transaction = objtransazione
                cmd.ExecuteNonQuery()
                cmd = Nothing

            Next
            objtransazione.Commit()
            objtransazione = Nothing
            cn.Close()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiorna in magazzino")
            objtransazione.Rollback()
            cn.Close()
            cn = Nothing
            objtransazione = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Creates the righe_documenti table with the column set listed. Any error, including the table
    ''' already existing, returns False without a message.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim risultato As Boolean = False
        Try
            ' Besides the line fields, each line holds header copies (dtdoc1, fktipodoc1, ndoc1,
            ' lett1, fkanag1, fkmag1). fatturato_per_listino_cedi reads dtdoc1 and fktipodoc1, and
            ' the grouped intrastat filter reads fkanag1.
            query = "CREATE TABLE righe_documenti (id_riga INTEGER,fk_testata INTEGER,codice_articolo VARCHAR(50),descrizione_articolo VARCHAR(250),um VARCHAR(50),qta DOUBLE,prezzo_netto DOUBLE,sconto VARCHAR(50),importo_netto DOUBLE,iva DOUBLE,importo_ivato DOUBLE,fk_articolo INTEGER,anno INTEGER,codlotto VARCHAR(50),peso_lordo DOUBLE,fk_tipoimballo INTEGER,descrizione_imballo VARCHAR(50),colli DOUBLE,peso_netto DOUBLE,fk_iva INTEGER,cod_iva VARCHAR(50),descrizione_iva VARCHAR(50),imposta DOUBLE,fk_recipiente INTEGER,annota VARCHAR(50),annata VARCHAR(50),fkregistro INTEGER,fknomeclatore INTEGER,fklottoconf  INTEGER,pedane DOUBLE,colli1 DOUBLE,contcolli YESNO,dtdoc1 DATE,fktipodoc1 INTEGER,ndoc1 INTEGER,lett1 VARCHAR(50),fkanag1 INTEGER,pos1 VARCHAR(50),targa1 VARCHAR(50),fkmag1 INTEGER,pzacq DOUBLE,utile_rigo DOUBLE,note_rigo VARCHAR(250),pzord DOUBLE,utileperc_rigo DOUBLE,impnettoacq DOUBLE,tipofatt1 VARCHAR(50),psntcas DOUBLE,pslrdcas DOUBLE,rigoddt INTEGER,testataddt INTEGER,annoddt INTEGER)"
            Dim cn As New OleDbConnection()
            cn.ConnectionString = stringa_di_connesione
            ' The connection is opened inside the Try, so even a failed open returns False without
            ' a message.
            cn.Open()
            Dim cmd As New OleDbCommand(query, cn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            cn.Close()
            cn = Nothing
            risultato = True
        Catch ex As Exception
            ' The exception is discarded, so the caller cannot tell an existing table from any
            ' other failure.
            risultato = False
        End Try
        crea_tabella = risultato
        Return crea_tabella
    End Function
    ''' <summary>
    ''' Monthly totals for one year over document types 2 to 5, restricted to lines whose note_rigo
    ''' equals listino. An empty listino matches lines with an empty note_rigo, not all lines.
    ''' Returns Nothing when no rows match or on error.
    ''' </summary>
    Public Function fatturato_per_listino_cedi(ByVal anno As Integer, ByVal listino As String) As List(Of tabella_righe_documenti)
        Dim risultato As List(Of tabella_righe_documenti) = Nothing
        Try

            ' The month comes from the line's own dtdoc1 and the year from the line's anno column,
            ' not from the header.
            query = "SELECT MONTH(dtdoc1) AS mese,SUM(impnettoacq) AS tot,SUM(imposta) AS totimpst FROM righe_documenti  WHERE anno=" & anno & " AND (fktipodoc1=2 OR fktipodoc1=3 OR fktipodoc1=4 OR fktipodoc1=5)"
            ' listino is bound as a parameter rather than concatenated into the SQL.
            query = query & " AND note_rigo=@note_rigo"
            ' Lines with a NULL dtdoc1 form one group of their own, with a NULL month.
            query = query & " GROUP BY MONTH(dtdoc1)"
            Dim cn As OleDbConnection = New OleDbConnection()
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As OleDbCommand = New OleDbCommand()
            cmd.Connection = cn
            cmd.CommandText = query
            aggiungi_parametro(cmd, "@note_rigo", OleDbType.VarChar, listino & "")
            Dim rd As OleDbDataReader = cmd.ExecuteReader()
            If rd.HasRows Then
                Dim lstmod As List(Of tabella_righe_documenti) = New List(Of tabella_righe_documenti)
                Do While rd.Read
                    Dim obji As tabella_righe_documenti = New tabella_righe_documenti()
                    With obji
                        .mese = rd("mese")
                        ' Month numbers 1 to 12 become Italian month names. Any other value is
                        ' left as returned.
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
                        ' With an empty listino the total includes imposta; otherwise it is the
                        ' net purchase amount only. For example, March with tot 1000 and totimpst
                        ' 220 gives "Marzo" 1220 for an empty listino and 1000 otherwise.
                        If listino = "" Then
                            .fatturato = rd("tot") + rd("totimpst")
                        Else
                            .fatturato = rd("tot")
                        End If


                    End With
                    lstmod.Add(obji)
                    obji = Nothing
                Loop
                risultato = lstmod
            End If
            rd.Close()
            rd = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            risultato = Nothing
        End Try
        fatturato_per_listino_cedi = risultato
        Return fatturato_per_listino_cedi
    End Function
    ''' <summary>
    ''' Asks for confirmation, then deletes the line and its warehouse entries in one transaction.
    ''' Answering No returns False and touches nothing.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_righe_documenti) As Boolean
        Dim risultato As Boolean = False
        ' The question comes first, before any connection is opened. The caption is
        ' titolo_libreria.
        Dim domanda As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' Only an explicit No stops here. Yes continues to the delete.
        If domanda = MsgBoxResult.No Then

            elimina_record = False
            Return elimina_record
        End If

        Dim objTransaction As OleDbTransaction = Nothing
        Try
            Dim cn As New OleDbConnection()
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            objTransaction = cn.BeginTransaction()
            Dim cmdriga As New OleDbCommand()
            cmdriga.Connection = cn
            ' The line and its warehouse entries are deleted in the same transaction, so after the
            ' commit neither exists without the other.
            query = "DELETE FROM righe_documenti  WHERE fk_testata=@fk_testata AND id_riga=@id_riga AND anno=@anno"
            aggiungi_parametro(cmdriga, "@fk_testata", OleDbType.Integer, obj.fk_testata)
            aggiungi_parametro(cmdriga, "@id_riga", OleDbType.Integer, obj.id_riga)
            aggiungi_parametro(cmdriga, "@anno", OleDbType.Integer, obj.anno)
            cmdriga.CommandText = query
            cmdriga.Transaction = objTransaction
            ' The line is deleted first and its entries second, both through the same transaction.
            cmdriga.ExecuteNonQuery()
            Dim cmd As New OleDbCommand()
            cmd.Connection = cn
            query = "DELETE FROM magazzino  WHERE fk_testata_documento=@fk_testata_documento AND fk_rigo_documento=@fk_rigo_documento AND anno=@anno"
            aggiungi_parametro(cmd, "@fk_testata_documento", OleDbType.Integer, obj.fk_testata)
            aggiungi_parametro(cmd, "@fk_rigo_documento", OleDbType.Integer, obj.id_riga)
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
            cmd.CommandText = query
            cmd.Transaction = objTransaction
            ' Removes every entry with these keys, including entries with bloccaeliminazione set,
            ' which sistema_magazzino would keep.
            cmd.ExecuteNonQuery()
            objTransaction.Commit()
            cmdriga.Dispose()
            cmdriga = Nothing
            cmd.Dispose()
            cmd = Nothing
            objTransaction.Dispose()
            objTransaction = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            risultato = True
        Catch ex As Exception
            If objTransaction IsNot Nothing Then objTransaction.Rollback()
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")

        End Try

        elimina_record = risultato
        Return elimina_record
    End Function
    ''' <summary>
    ''' Loads all lines of one document (header and year) in id_riga order. Returns Nothing when the
    ''' document has no lines, and also on any error, which is swallowed without a message.
    ''' </summary>
    Public Function elenco_record(ByVal obj As tabella_righe_documenti) As List(Of tabella_righe_documenti)
        Dim risultato As List(Of tabella_righe_documenti) = Nothing
        Dim cn As New OleDbConnection()
        cn.ConnectionString = stringa_di_connesione
        ' Opened before the Try, so only a failed open reaches the caller. Every later error is
        ' swallowed.
        cn.Open()
        Try

            ' The lookup tables are LEFT JOINed, so a line is kept even without a recipient,
            ' nomenclature, lot, pallet or sub-packaging, and their text columns come back empty
            ' through ToString. No header join is needed, because the filter uses the line's own
            ' fk_testata and anno.
            query = "SELECT id_riga,fk_testata,codice_articolo,descrizione_articolo,um,qta,prezzo_netto,sconto,importo_netto,iva,importo_ivato,righe_documenti.fk_articolo AS fkart,codlotto,peso_lordo,fk_tipoimballo,descrizione_imballo,righe_documenti.anno AS an,colli,peso_netto,fk_iva,cod_iva,descrizione_iva,imposta,fk_recipiente,recipienti.codice AS cdrec,annota,annata,righe_documenti.fkregistro AS fkrg,fknomeclatore,nomeclatore_sian.codice_nom AS cdnom,fklottoconf,lotti.codice_lotto AS cdlt,pedane,colli1,contcolli,fkanag1,pzacq,utile_rigo,note_rigo,pzord,utileperc_rigo,impnettoacq,psntcas,pslrdcas,pos1,targa1,rigoddt,testataddt,annoddt,ltrec,fkped,pedane.ds_pedane AS dsped,barcode,pclr,ptgl,confezionatorg,prezzo_ivato,fksottoimballo,sottoimballo.descrizione_sottoim AS dssottoimb,lottorec1 FROM (((( righe_documenti  LEFT JOIN recipienti ON righe_documenti.fk_recipiente=recipienti.idrecipiente) LEFT JOIN nomeclatore_sian ON righe_documenti.fknomeclatore=nomeclatore_sian.id_nomeclatore) LEFT JOIN lotti ON righe_documenti.fklottoconf=lotti.idlotto) LEFT JOIN pedane ON righe_documenti.fkped=pedane.id_pedane) LEFT JOIN sottoimballo ON righe_documenti.fksottoimballo=sottoimballo.id_sottoimballo WHERE fk_testata=@fk_testata AND righe_documenti.anno=@righe_documenti.anno ORDER BY id_riga"
            Dim cmd As New OleDbCommand()
            aggiungi_parametro(cmd, "@fk_testata", OleDbType.Integer, obj.fk_testata)
            ' Binding is positional, so "@an" fills the righe_documenti.anno placeholder, the
            ' second one in the text.
            aggiungi_parametro(cmd, "@an", OleDbType.Integer, obj.anno)
            cmd.Connection = cn
            cmd.CommandText = query
            Dim rd As OleDbDataReader = cmd.ExecuteReader()
            If rd.HasRows Then
                Dim lst As List(Of tabella_righe_documenti) = New List(Of tabella_righe_documenti)
                Do While rd.Read()
                    Dim obji As New tabella_righe_documenti
                    With obji
                        .id_riga = rd("id_riga")
                        .fk_testata = rd("fk_testata")
                        .codice_articolo = rd("codice_articolo").ToString()
                        .descrizione_articolo = rd("descrizione_articolo").ToString()
                        .um = rd("um").ToString()
                        .qta = rd("qta")
                        .prezzo_netto = rd("prezzo_netto")
                        .sconto = rd("sconto").ToString()
                        .importo_netto = rd("importo_netto")
                        .iva = rd("iva")
                        .importo_ivato = rd("importo_ivato")
                        .fk_articolo = rd("fkart")
                        ' codice_lotto comes from the linked lot record, as in sistema_magazzino,
                        ' not from the codlotto column.
                        .codice_lotto = rd("cdlt").ToString()
                        .peso_lordo = rd("peso_lordo")
                        .fk_imballo = rd("fk_tipoimballo")
                        .descrizione_imballo = rd("descrizione_imballo").ToString()
                        .anno = rd("an")
                        .colli = rd("colli")
                        .peso_netto = rd("peso_netto")
                        .fk_iva = rd("fk_iva")
                        .codice_iva = rd("cod_iva").ToString()
                        .descrizione_iva = rd("descrizione_iva").ToString()
                        .imposta = rd("imposta")
                        .fk_recipiente = rd("fk_recipiente")
                        .descrizione_recipiente = rd("cdrec").ToString()
                        .note = rd("annota")
                        .annata = rd("annata").ToString()
                        .fkregistro = rd("fkrg")
                        .codice_nomeclatore = rd("cdnom").ToString()
                        .fk_nomeclatore = rd("fknomeclatore")
                        .fk_lotto_confezionato = rd("fklottoconf")
                        If IsNumeric(rd("pedane")) Then
                            .pedane = rd("pedane")
                        Else
                            .pedane = 0
                        End If
                        If IsNumeric(rd("colli1")) Then
                            .colli1 = rd("colli1")
                        Else
                            .colli1 = 0
                        End If
                        .conteggio_acolli = rd("contcolli")
                        ' Here fkanag1 is the line's own party column, read with a guard because
                        ' it may be NULL.
                        If IsNumeric(rd("fkanag1")) Then
                            .fk_anagrafica = rd("fkanag1")
                        Else
                            .fk_anagrafica = 0
                        End If

                        If IsNumeric(rd("pzacq")) Then
                            .prezzo_acquisto = rd("pzacq")
                        Else
                            .prezzo_acquisto = 0
                        End If
                        If IsNumeric(rd("utile_rigo")) Then
                            .utile_rigo = rd("utile_rigo")
                        Else
                            .utile_rigo = 0
                        End If
                        .note_rigo = rd("note_rigo").ToString()
                        If IsNumeric(rd("pzord")) Then
                            .prezzo_ordine = rd("pzord")
                        Else
                            .prezzo_ordine = 0
                        End If
                        If IsNumeric(rd("utileperc_rigo")) Then
                            .utile_percentuale = CInt(rd("utileperc_rigo"))
                        Else
                            .utile_percentuale = 0
                        End If
                        If IsNumeric(rd("impnettoacq")) Then
                            .importo_netto_acquisto = rd("impnettoacq")
                        Else
                            .importo_netto_acquisto = 0
                        End If
                        If IsNumeric(rd("psntcas")) Then
                            .peso_netto_cassetta = rd("psntcas")
                        Else
                            .peso_netto_cassetta = 0
                        End If
                        If IsNumeric(rd("pslrdcas")) Then
                            .peso_lordo_cassetta = rd("pslrdcas")
                        Else
                            .peso_lordo_cassetta = 0
                        End If
                        .posizione = rd("pos1").ToString
                        .targa = rd("targa1").ToString
                        If IsNumeric(rd("rigoddt")) Then
                            .rigo_ddt = rd("rigoddt")
                        Else
                            .rigo_ddt = 0
                        End If
                        If IsNumeric(rd("testataddt")) Then
                            .testata_ddt = rd("testataddt")
                        Else
                            .testata_ddt = 0
                        End If
                        If IsNumeric(rd("annoddt")) Then
                            .anno_ddt = rd("annoddt")
                        Else
                            .anno_ddt = 0
                        End If
                        .id_lotto_recipiente = rd("ltrec").ToString
                        If IsNumeric(rd("fkped")) Then
                            .fk_pedana = rd("fkped")
                        Else
                            .fk_pedana = 0
                        End If
                        .descrizione_pedana = rd("dsped").ToString
                        .barcode = rd("barcode").ToString
                        .colore = rd("pclr").ToString
                        .taglie = rd("ptgl").ToString
                        .confezionato = rd("confezionatorg")
                        If IsNumeric(rd("prezzo_ivato")) Then
                            .prezzo_ivato = rd("prezzo_ivato")
                        Else
                            .prezzo_ivato = 0
                        End If

                        If IsNumeric(rd("fksottoimballo")) Then
                            .fk_sottoimballo = rd("fksottoimballo")
                        Else
                            .fk_sottoimballo = 0
                        End If
                        .lottorec = rd("lottorec1").ToString
                        ' With a recipient lot, the recipient text becomes code:lot, for example
                        ' "R01:L23".
                        If .lottorec <> "" Then
                            .descrizione_recipiente = .descrizione_recipiente & ":" & .lottorec
                        End If

                    End With

                    lst.Add(obji)
                    obji = Nothing
                Loop
                risultato = lst
            End If
            rd.Close()
            rd = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            ' No message is shown, so the caller receives Nothing exactly as if the document had
            ' no lines.
            cn.Close()
            cn.Dispose()
            cn = Nothing
        End Try
        elenco_record = risultato
        Return elenco_record
    End Function
    ''' <summary>
    ''' Returns the distinct non-empty positions of one document joined with "-", for example
    ''' "A1-B3". Returns "" when there are none or on error. It runs on the caller's connection,
    ''' which is left open. No ORDER BY is given, so the order is whatever the provider returns.
    ''' </summary>
    Public Function elenco_posizioni(ByVal idtestata As Integer, ByVal anno As Integer, ByVal cna As OleDbConnection) As String
        Dim risultato As String = ""
        Try
            ' GROUP BY with HAVING makes each non-empty position appear once.
            query = "SELECT pos1 FROM righe_documenti  WHERE fk_testata=@fk_testata AND anno=@anno GROUP BY pos1 HAVING pos1 <>''"
            ' cna must already be open. If it has a pending transaction, this command carries none
            ' and ADO.NET rejects it, which ends in the message and an empty result.
            Dim cmd As New OleDbCommand()
            aggiungi_parametro(cmd, "@fk_testata", OleDbType.Integer, idtestata)
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, anno)
            cmd.Connection = cna
            cmd.CommandText = query
            Dim rd As OleDbDataReader = cmd.ExecuteReader()
            If rd.HasRows Then
                Dim buff As String = ""
                Dim conta As Integer
                Do While rd.Read()
                    conta = conta + 1
                    If conta = 1 Then
                        buff = rd("pos1").ToString
                    Else
                        ' Example: positions A1 and B3 give "A1" after the first row and "A1-B3"
                        ' after the second.
                        buff = buff & "-" & rd("pos1").ToString

                    End If
                Loop
                risultato = buff
                buff = ""
            End If
            rd.Close()
            rd = Nothing
            cmd.Dispose()
            cmd = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            risultato = ""
        End Try
        elenco_posizioni = risultato
        Return elenco_posizioni

    End Function
    ''' <summary>
    ''' Returns the next value of counter row 44 and stores it: read, add 1, write, in one
    ''' transaction. A stored 57 returns 58. On error it rolls back and returns -1.
    ''' </summary>
    Public Function contatore_record(ByVal anno As Integer) As Integer
        Dim risultato As Integer
        Dim objTransaction As OleDbTransaction = Nothing
        Try
            ' Set to -1 first, so that every failure path returns -1.
            risultato = -1
            Dim cn As New OleDbConnection()
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            ' The read and the update share one transaction, so the pair is committed or undone
            ' together.
            objTransaction = cn.BeginTransaction()
            Dim cmd As New OleDbCommand()
            query = "SELECT numeroindice FROM indici WHERE idindice=44"
            cmd.Connection = cn
            cmd.CommandText = query
            cmd.Transaction = objTransaction
            ' If the row is missing, ExecuteScalar returns Nothing and the result is 1, while the
            ' UPDATE changes no row.
            Dim _numero As Integer = cmd.ExecuteScalar()

            _numero = _numero + 1
            cmd.Dispose()
            cmd = Nothing
            Dim cmdU As New OleDbCommand()
            query = "UPDATE indici SET numeroindice=" & _numero & " WHERE idindice=44"
            cmdU.Connection = cn
            cmdU.CommandText = query
            cmdU.Transaction = objTransaction
            cmdU.ExecuteNonQuery()
            cmdU.Dispose()
            cmdU = Nothing
            objTransaction.Commit()
            objTransaction.Dispose()
            objTransaction = Nothing
            cn.Dispose()
            cn.Close()
            cn = Nothing
            ' The new value is assigned only after the commit, so -1 is returned if anything
            ' before it fails.
            risultato = _numero
        Catch ex As Exception
            If objTransaction IsNot Nothing Then
                objTransaction.Rollback()
                objTransaction.Dispose()
                objTransaction = Nothing
            End If
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            risultato = -1
        End Try
        contatore_record = risultato
        Return contatore_record
    End Function
    ''' <summary>
    ''' Lists warehouse entries dated between dal and al, with optional packaging, customer and
    ''' warehouse filters. Returns an empty list when nothing matches and Nothing on error.
    ''' </summary>
    Public Function elenco_record_per_imballi_posizione(ByVal dal As Date, ByVal al As Date, ByVal obj As tabella_righe_documenti) As List(Of tabella_righe_documenti)
        Dim risultato As List(Of tabella_righe_documenti) = Nothing
        Try
            ' Reads magazzino, not righe_documenti, so entries not tied to a document line appear
            ' too. The LEFT JOINs keep entries without a party, article or packaging, and BETWEEN
            ' includes both days.
            query = "SELECT causale_documento,fk_articolo,anagrafica.denominazione AS dnanag,articoli.descrizione AS dsart,imballi.descrizione_imballo AS dsimb,pdne,collitot,poszn,targa FROM (( magazzino  LEFT JOIN anagrafica  ON magazzino.fk_anagrafica=anagrafica.id_anagrafica) LEFT JOIN articoli  ON magazzino.fk_articolo=articoli.id_prodotto) LEFT JOIN imballi ON magazzino.fkimballo=imballi.id_imballo WHERE magazzino.data BETWEEN  #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "#"

            Dim cn As New OleDbConnection()
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            Dim cmd As New OleDbCommand()
            cmd.Connection = cn
            If obj.fk_imballo > 0 Then
                query = query & " AND fkimballo=" & obj.fk_imballo
            End If
            If obj.fk_anagrafica > 0 Then
                query = query & " AND fk_anagrafica=" & obj.fk_anagrafica
            End If
            If obj.fk_magazzino > 0 Then
                query = query & " AND fk_magazzino=" & obj.fk_magazzino
            End If
            cmd.CommandText = query
            Dim rd As OleDbDataReader = cmd.ExecuteReader()
            Dim lst As New List(Of tabella_righe_documenti)
            If rd.HasRows Then
                Do While rd.Read()
                    Dim obji As New tabella_righe_documenti
                    With obji
                        .causale_documento = rd("causale_documento").ToString
                        .descrizione_anagrafica = rd("dnanag").ToString
                        .descrizione_articolo = rd("dsart").ToString
                        ' Each row with an article triggers a separate article lookup to fill
                        ' tipologia, so long lists mean one extra query per row.
                        If rd("fk_articolo") > 0 Then
                            'qua cerco il tipo cultivar
                            Dim objar As New tabella_articoli
                            ' The article manager receives only the id. A Nothing result leaves
                            ' tipologia empty.
                            objar.id_prodotto = rd("fk_articolo")
                            Dim objrec As New manager_tabella_articoli(stringa_di_connesione)
                            objar = objrec.dettagli_record(objar)
                            If Not IsNothing(objar) Then
                                .tipologia = objar.descrizione_cultivar
                            Else
                                .tipologia = ""
                            End If
                        Else
                            .tipologia = ""
                        End If
                        .descrizione_imballo = rd("dsimb").ToString
                        If IsNumeric(rd("pdne")) Then
                            .pedane = rd("pdne")
                        Else
                            .pedane = 0
                        End If
                        If IsNumeric(rd("collitot")) Then
                            ' colli here takes the entry's total colli, whichever column pair they
                            ' were booked in.
                            .colli = rd("collitot")
                        Else
                            .colli = 0
                        End If
                        .posizione = rd("poszn").ToString
                        .targa = rd("targa").ToString
                    End With
                    lst.Add(obji)
                Loop
            End If
            risultato = lst
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            risultato = Nothing
        End Try
        elenco_record_per_imballi_posizione = risultato
        Return elenco_record_per_imballi_posizione
    End Function
End Class
