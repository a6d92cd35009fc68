' Reads one document header with its lookup descriptions, hands out the next value of a shared
' counter row, and checks whether a document number is already used for a type and year. Each
' method opens its own OleDb connection from stringa_di_connesione, builds its SQL in the
' class-level query field, and closes that connection on both the normal and the error path.
' dettagli_record also passes its open connection to elenco_posizioni and totdovutocon while its
' reader is still open. Caught errors are shown in a message box and turned into a return value
' (Nothing, -1 or True) instead of being rethrown. Connection-open failures happen before each
' Try, so they reach the caller.
Imports System.Data.OleDb

Partial Public Class manager_tabella_testata_documenti

    ''' <summary>
    ''' Looks up the header by the pair id_testata and anno taken from obj; no other property of obj
    ''' is read. The result is a new object filled from the matching row and extended with names and
    ''' descriptions from the lookup tables. When no row matches, the caller still gets a fresh,
    ''' unfilled tabella_testata_documenti; Nothing comes back only when an exception is caught.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_testata_documenti) As tabella_testata_documenti
        Dim ritorno As tabella_testata_documenti = Nothing
        Dim conn As New OleDbConnection
        conn.ConnectionString = Me.stringa_di_connesione
        ' The connection is opened outside the Try, so a failure to open raises to the caller
        ' instead of showing the error box below.
        conn.Open()
        ' The SELECT takes the header columns plus descriptions from twelve lookup tables through
        ' LEFT JOINs nested one parenthesis per join. A header whose foreign key has no matching
        ' lookup row still comes back, with those joined columns as DBNull. Joined columns and
        ' some qualified header columns are aliased (ds_tpdoc, dn1, fklst and so on). The mapping
        ' below reads them by alias, so renaming an alias means changing both places.
        Try
            'CERCO RECORD
            query = "SELECT " & _
                "id_testata," & _
                "fk_tipodocumento," & _
                "tipi_documenti.descrizione_documento AS ds_tpdoc," & _
                "tipi_documenti.tpdcfe AS cdfe," & _
                "fk_anagrafica," & _
                "anagrafica.denominazione AS dn1," & _
                "anagrafica.codice AS cd1," & _
                "anagrafica.indirizzo AS ind1," & _
                "anagrafica.cap AS cp1," & _
                "anagrafica.citta AS cit1," & _
                "anagrafica.prov AS pr1," & _
                "anagrafica.partita_iva AS pi1," & _
                "anagrafica.codice_fiscale AS cf1," & _
                "anagrafica.cfe AS codfe," & _
                "anagrafica.email AS emailfe," & _
                "anagrafica.idpaese AS idpaesefe," & _
                "dest_denominazione," & _
                "dest_indirizzo," & _
                "dest_cap," & _
                "dest_citta," & _
                "dest_prov," & _
                "testata_documenti.fk_listino AS fklst," & _
                "listino_vendite.descrizione_listino AS ds_lst," & _
                "data_documento," & _
                "numero_documento," & _
                "testata_documenti.lettera AS lt," & _
                "totale_imponibile," & _
                "totale_iva," & _
                "spese_incasso ," & _
                "spese_trasporto," & _
                "bolli ," & _
                "totale_documento," & _
                "importo_pagato," & _
                "abbuono," & _
                "residuo_dapagare," & _
                "testata_documenti.fk_banca AS fkbn," & _
                "banca.descrizione_banca AS ds_banc," & _
                "testata_documenti.fk_pagamento AS fkpg," & _
                "tipi_pagamenti.descrizione_pagamento AS ds_pag," & _
                "fk_causale," & _
                "causali.descrizione_causale AS ds_caus," & _
                "fk_trasporto," & _
                "trasporti.descrizione_trasporto AS ds_trsp," & _
                "fk_porto," & _
                "porto.descrizione_porto AS ds_prt," & _
                "fk_aspetto," & _
                "aspetto.descrizione_aspetto AS ds_asp," & _
                "annotazioni1," & _
                "anno," & _
                "sconto_fattura," & _
                "totale," & _
                "dataora," & _
                "tot_colli," & _
                "tot_peso," & _
                "testata_documenti.annotazione_doc AS ann_dc," & _
                "annotazione_anag," & _
                "dati_trasportatore," & _
                "rimorchio," & _
                "motrice," & _
                "allega," & _
                "fk_registro AS fkreg," & _
                "nomeclatore_sian.descrizione_mov AS ds_nom," & _
                "fk_magazzino," & _
                "magazzini.descrizione_magazzino AS ds_mag," & _
                "data_operazione," & _
                "pagato," & _
                "pspedana," & _
                "fk_agente," & _
                "agenti.denominazione_agente AS dnagente," & _
                "posizione," & _
                "trasbordo," & _
                "usadi," & _
                "nzdst," & _
                "scimp," & _
                "ritena," & _
                "ritacc," & _
                "utile," & _
                "noteddt," & _
                "riford," & _
                "totsc_1," & _
                "totra_1," & _
                "utileperc," & _
                "totaqc_1," & _
                "tipofatt," & _
                "nomefe," & _
                "statofe," & _
                "utilelist," & _
                "utileperclist," & _
                "totacqlist," & _
                "utile_cedi," & _
                "inviatasdi," & _
                "annotazionicontratto," & _
                "stampaddt," & _
                "ntcmr," & _
                "tiporitenuta," & _
                "percsuimp," & _
                "percaliqtrit," & _
                "codcauspag," & _
                "tipocassa," & _
                "fkivacassa," & _
                "rifammcassa," & _
                "perciva_1," & _
                "codiva_1," & _
                "perccassa," & _
                "percenasarco," & _
                "totaleenasarco," & _
                "fktestatafd," & _
                "annofd," & _
                "contattitel," & _
                "attive," & _
                "passive," & _
                "fktrasp," & _
                "dstrasp," & _
                "totalepedane," & _
                "pedanedate1," & _
                "pedanerese1," & _
                "fkfondoprov," & _
                "dsfondoprov," & _
                "blmag," & _
                "noimballi," & _
                "nolotti," & _
                "idprot," & _
                "dataprot," & _
                "cc1," & _
                "artagric2," & _
                "impcassa2," & _
                "trasp2," & _
                "lpz," & _
                "notfe," & _
                "esgiva," & _
                "tipi_documenti.report_stampa AS rptstamp," & _
                "tipi_documenti.copie AS copit," & _
                "idfe," & _
                "tipi_pagamenti.g1 AS gg1," & _
                "pathpdfallegato," & _
                "pathpdfallegatofe " & _
                "FROM (((((((((((testata_documenti  " & _
                "LEFT JOIN anagrafica ON testata_documenti.fk_anagrafica=anagrafica.id_anagrafica) " & _
                "LEFT JOIN tipi_documenti ON testata_documenti.fk_tipodocumento=tipi_documenti.id_tipodoc) " & _
                "LEFT JOIN listino_vendite ON testata_documenti.fk_listino=listino_vendite.id_listino) " & _
                "LEFT JOIN banca ON testata_documenti.fk_banca=banca.id_banca) " & _
                "LEFT JOIN tipi_pagamenti ON testata_documenti.fk_pagamento=tipi_pagamenti.id_pagamento) " & _
                "LEFT JOIN causali ON testata_documenti.fk_causale=causali.id_causale) " & _
                "LEFT JOIN trasporti ON testata_documenti.fk_trasporto=trasporti.id_trasporto) " & _
                "LEFT JOIN porto ON testata_documenti.fk_porto=porto.id_porto) " & _
                "LEFT JOIN aspetto ON testata_documenti.fk_aspetto=aspetto.id_aspetto) " & _
                "LEFT JOIN nomeclatore_sian ON testata_documenti.fk_registro=nomeclatore_sian.id_nomeclatore) " & _
                "LEFT JOIN magazzini ON testata_documenti.fk_magazzino=magazzini.id_magazzino) " & _
                "LEFT JOIN agenti ON testata_documenti.fk_agente=agenti.id_agente " & _
                "WHERE id_testata=@id_testata AND anno=@anno"
            Dim cmd As New OleDbCommand
            ' OleDb binds parameters by position, not by name, so these calls must stay in the
            ' same order as the placeholders in the WHERE clause: id_testata first, then anno.
            aggiungi_parametro(cmd, "@id_testata", OleDbType.Integer, obj.id_testata)
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
            cmd.Connection = conn
            cmd.CommandText = query
            Dim rs As OleDbDataReader = cmd.ExecuteReader
            ' The record is created before checking for rows, which is why a missing header yields
            ' an empty object rather than Nothing.
            Dim record As New tabella_testata_documenti
            ' Only the first row is read; any further row with the same id_testata and anno would
            ' be ignored.
            If rs.HasRows Then
                rs.Read()
                With record
                    ' Columns assigned straight from rs.Item depend on VB's implicit conversion to
                    ' the property type. Text columns go through ToString, which turns a DBNull
                    ' from an unmatched join into an empty string.
                    .id_testata = rs.Item("id_testata")
                    .fk_tipodoc = rs.Item("fk_tipodocumento")
                    .fk_anagrafica = rs.Item("fk_anagrafica")
                    .descrizione_tipodoc = rs.Item("ds_tpdoc").ToString
                    .codice_fattura_elettronica = rs.Item("cdfe").ToString
                    .denominazione = rs.Item("dn1").ToString
                    .codice = rs.Item("cd1").ToString
                    .indirizzo = rs.Item("ind1").ToString
                    .cap = rs.Item("cp1").ToString
                    .citta = rs.Item("cit1").ToString
                    .prov = rs.Item("pr1").ToString
                    .partita_iva = rs.Item("pi1").ToString
                    .codice_fiscale = rs.Item("cf1").ToString
                    .denominazione_dest = rs.Item("dest_denominazione").ToString
                    .indirizzo_dest = rs.Item("dest_indirizzo").ToString
                    .cap_dest = rs.Item("dest_cap").ToString
                    .citta_dest = rs.Item("dest_citta").ToString
                    .prov_dest = rs.Item("dest_prov").ToString
                    .fk_listino = rs.Item("fklst")
                    .descrizione_listino = rs.Item("ds_lst").ToString
                    .data_documento = rs.Item("data_documento")
                    .numero_documento = rs.Item("numero_documento")
                    .lettera = rs.Item("lt").ToString
                    .totale_imponibile = rs.Item("totale_imponibile")
                    .totale_iva = rs.Item("totale_iva")
                    .spese_incasso = rs.Item("spese_incasso")
                    .spese_trasporto = rs.Item("spese_trasporto")
                    ' Columns that may be empty are guarded with IsNumeric: a DBNull or
                    ' non-numeric value gives False and the property falls back to 0 instead of
                    ' failing the conversion. The same pattern repeats for the numeric fields
                    ' below.
                    If IsNumeric(rs.Item("bolli")) Then
                        .bolli = rs.Item("bolli")
                    Else
                        .bolli = 0
                    End If

                    .totale_documento = rs.Item("totale_documento")
                    .importo_pagato = rs.Item("importo_pagato")
                    .abbuono = rs.Item("abbuono").ToString
                    .residuo_da_pagare = rs.Item("residuo_dapagare")
                    .fk_banca = rs.Item("fkbn")
                    .denominazione_banca = rs.Item("ds_banc").ToString
                    .fk_pagamento = rs.Item("fkpg")
                    .descrizione_tipo_pagamento = rs.Item("ds_pag").ToString
                    .fk_causale = rs.Item("fk_causale")
                    .denominazione_causale = rs.Item("ds_caus").ToString
                    .fk_trasporto = rs.Item("fk_trasporto")
                    .descrizione_trasporto = rs.Item("ds_trsp").ToString
                    .fk_porto = rs.Item("fk_porto")
                    .descrizione_porto = rs.Item("ds_prt").ToString
                    .fk_aspetto = rs.Item("fk_aspetto")
                    .descrizione_aspetto = rs.Item("ds_asp").ToString
                    .annotazioni1 = rs.Item("annotazioni1").ToString
                    .anno = rs.Item("anno")
                    .sconto_fattura = rs.Item("sconto_fattura").ToString
                    .totale = rs.Item("totale")
                    .data_ora = rs.Item("dataora").ToString
                    .totale_colli = rs.Item("tot_colli")
                    .totale_peso = rs.Item("tot_peso")
                    .annotazione_documento = rs.Item("ann_dc").ToString
                    .annotazione_anagrafica = rs.Item("annotazione_anag").ToString
                    .dati_trasportatore = rs.Item("dati_trasportatore").ToString
                    .targa_motrice = rs.Item("motrice").ToString
                    .targa_rimorchio = rs.Item("rimorchio").ToString
                    .allega = rs.Item("allega")
                    .fk_registro = rs.Item("fkreg")
                    .registro = rs.Item("ds_nom").ToString
                    .fk_magazzino = rs.Item("fk_magazzino")
                    .descrizione_magazzino = rs.Item("ds_mag").ToString
                    .data_operazione = rs.Item("data_operazione")
                    .pagato = rs.Item("pagato")
                    If IsNumeric(rs.Item("pspedana")) Then
                        .peso_pedana = rs.Item("pspedana")
                    Else
                        .peso_pedana = 0
                    End If

                    .fk_agente = rs.Item("fk_agente")
                    .denominazione_agente = rs.Item("dnagente").ToString
                    .posizione = rs.Item("posizione").ToString
                    .trasbordo = rs.Item("trasbordo").ToString
                    .usa_di = rs.Item("usadi")
                    .nazione_destinazione = rs.Item("nzdst").ToString
                    .sconto_importo = rs.Item("scimp")
                    If IsNumeric(rs.Item("ritena")) Then
                        .ritenuta_enasarco = rs.Item("ritena")
                    Else
                        .ritenuta_enasarco = 0
                    End If

                    If IsNumeric(rs.Item("ritacc")) Then
                        .ritenuta_acconto = rs.Item("ritacc")
                    Else
                        .ritenuta_acconto = 0
                    End If

                    If IsNumeric(rs.Item("utile")) Then
                        .utile = rs.Item("utile")
                    Else
                        .utile = 0
                    End If

                    .note_ddt = rs.Item("noteddt").ToString
                    .rifordine = rs.Item("riford").ToString
                    If IsNumeric(rs.Item("totsc_1")) Then
                        .totale_sconto = rs.Item("totsc_1")
                    Else
                        .totale_sconto = 0
                    End If

                    If IsNumeric(rs.Item("totra_1")) Then
                        .totale_ritenuta_acconto = rs.Item("totra_1")
                    Else
                        .totale_ritenuta_acconto = 0
                    End If

                    If IsNumeric(rs.Item("utileperc")) Then
                        .utile_in_percentuale = rs.Item("utileperc")
                    Else
                        .utile_in_percentuale = 0
                    End If

                    If IsNumeric(rs.Item("totaqc_1")) Then
                        .totale_acquisto = rs.Item("totaqc_1")
                    Else
                        .totale_acquisto = 0
                    End If

                    .tipo_fatturato = rs.Item("tipofatt").ToString
                    .nome_fattura_elettronica = rs.Item("nomefe").ToString
                    .stato_fattura_elettronica = rs.Item("statofe").ToString
                    If IsNumeric(rs.Item("utilelist")) Then
                        .utile_listino = rs.Item("utilelist")
                    Else
                        .utile_listino = 0
                    End If

                    If IsNumeric(rs.Item("utileperclist")) Then
                        .utile_percentuale_listino = rs.Item("utileperclist")
                    Else
                        .utile_percentuale_listino = 0
                    End If

                    If IsNumeric(rs.Item("totacqlist")) Then
                        .totale_acquisto_listino = rs.Item("totacqlist")
                    Else
                        .totale_acquisto_listino = 0
                    End If

                    If IsNumeric(rs.Item("utile_cedi")) Then
                        .utile_cedi = rs.Item("utile_cedi")
                    Else
                        .utile_cedi = 0
                    End If

                    .inviata_sdi = rs.Item("inviatasdi")
                    .annotazione_per_contratto = rs.Item("annotazionicontratto").ToString
                    .stampa_riferimenti_ddt = rs.Item("stampaddt")
                    .descrizione_cmr = rs.Item("ntcmr").ToString
                    ' The positions list comes from the row table through
                    ' manager_tabella_righe_documenti, given this same open connection. It uses
                    ' record.id_testata and record.anno, so this call has to stay after those two
                    ' properties are assigned above.
                    Dim manager_e As New manager_tabella_righe_documenti(Me.stringa_di_connesione)
                    .posizioni_per_otlook = manager_e.elenco_posizioni(record.id_testata, record.anno, conn)
                    manager_e = Nothing
                    .tipo_ritenuta = rs.Item("tiporitenuta").ToString
                    If IsNumeric(rs.Item("percsuimp")) Then
                        .percentuale_imponibile_ritenuta = rs.Item("percsuimp")
                    Else
                        .percentuale_imponibile_ritenuta = 0
                    End If

                    If IsNumeric(rs.Item("percaliqtrit")) Then
                        .percentuale_calcolo_aliquota_ritenuta = rs.Item("percaliqtrit")
                    Else
                        .percentuale_calcolo_aliquota_ritenuta = 0
                    End If

                    .codice_causale_pagamento_ritenuta = rs.Item("codcauspag").ToString
                    .tipo_cassa = rs.Item("tipocassa").ToString
                    If IsNumeric(rs.Item("fkivacassa")) Then
                        .fk_ivacassa = rs.Item("fkivacassa")
                    Else
                        .fk_ivacassa = 0
                    End If

                    .rif_normativo_cassa = rs.Item("rifammcassa").ToString
                    If IsNumeric(rs.Item("perciva_1")) Then
                        .percentuale_iva_cassa = rs.Item("perciva_1")
                    Else
                        .percentuale_iva_cassa = 0
                    End If

                    .codiva_cassa = rs.Item("codiva_1").ToString
                    If IsNumeric(rs.Item("perccassa")) Then
                        .percentuale_cassa = rs.Item("perccassa")
                    Else
                        .percentuale_cassa = 0
                    End If

                    If IsNumeric(rs.Item("percenasarco")) Then
                        .percentuale_enasarco = rs.Item("percenasarco")
                    Else
                        .percentuale_enasarco = 0
                    End If

                    If IsNumeric(rs.Item("totaleenasarco")) Then
                        .totale_enasarco = rs.Item("totaleenasarco")
                    Else
                        .totale_enasarco = 0
                    End If

                    ' fktestatafd and annofd together point at another header; both become 0 when
                    ' the column is empty, so 0 marks a header without that link.
                    If IsNumeric(rs.Item("fktestatafd")) Then
                        .fk_testatata_fattura_differita = rs.Item("fktestatafd")
                    Else
                        .fk_testatata_fattura_differita = 0
                    End If

                    If IsNumeric(rs.Item("annofd")) Then
                        .anno_fatturadifferita = rs.Item("annofd")
                    Else
                        .anno_fatturadifferita = 0
                    End If

                    .contatti_telefonici = rs.Item("contattitel").ToString
                    .solo_attive = rs.Item("attive")
                    .solo_passive = rs.Item("passive")
                    If IsNumeric(rs.Item("fktrasp")) Then
                        .fk_trasportatore = rs.Item("fktrasp")
                    Else
                        .fk_trasportatore = 0
                    End If

                    .denominazione_trasportatore = rs.Item("dstrasp").ToString
                    If IsNumeric(rs.Item("totalepedane")) Then
                        .totale_pedane = rs.Item("totalepedane")
                    Else
                        .totale_pedane = 0
                    End If

                    If IsNumeric(rs.Item("pedanedate1")) Then
                        .pedane_date = rs.Item("pedanedate1")
                    Else
                        .pedane_date = 0
                    End If

                    If IsNumeric(rs.Item("pedanerese1")) Then
                        .pedane_rese = rs.Item("pedanerese1")
                    Else
                        .pedane_rese = 0
                    End If

                    If IsNumeric(rs.Item("fkfondoprov")) Then
                        .fk_fondo_provenienza = rs.Item("fkfondoprov")
                    Else
                        .fk_fondo_provenienza = 0
                    End If

                    .descrizione_fondo = rs.Item("dsfondoprov").ToString
                    ' totale_dovuto is computed by totdovutocon only for a positive document
                    ' total, again on the shared connection. A zero or negative total skips that
                    ' query and stores 0. The call reads fk_tipodoc, id_testata, anno and
                    ' totale_documento, so all four must already be set in this block.
                    If .totale_documento > 0 Then
                        .totale_dovuto = totdovutocon(.fk_tipodoc, .id_testata, .anno, .totale_documento, conn)
                    Else
                        .totale_dovuto = 0
                    End If

                    .blocca_eliminazione_magazzino = rs.Item("blmag")
                    .no_stampa_imballi = rs.Item("noimballi")
                    .no_stampa_lotti = rs.Item("nolotti")
                    .id_protocollo = rs.Item("idprot").ToString
                    .data_protocollo = rs.Item("dataprot").ToString
                    .cessione_committente = rs.Item("cc1")
                    .stampa_articolo_autofatture = rs.Item("artagric2")
                    If IsNumeric(rs.Item("impcassa2")) Then
                        .imponibile_cassa = rs.Item("impcassa2")
                    Else
                        .imponibile_cassa = 0
                    End If

                    .trasportatore2 = rs.Item("trasp2").ToString
                    .luogo_di_partenza = rs.Item("lpz").ToString
                    .notfiche_fattura_elettronica = rs.Item("notfe").ToString
                    .esigibilita_iva = rs.Item("esgiva").ToString
                    .codicefe = rs.Item("codfe").ToString
                    .emailfe = rs.Item("emailfe").ToString
                    .idpaesefe = rs.Item("idpaesefe").ToString
                    .reportfile = rs.Item("rptstamp").ToString
                    ' The copy count from the document type is forced away from zero. For example,
                    ' copie 3 stays 3, while copie 0, DBNull or a non-numeric value becomes 1.
                    If IsNumeric(rs.Item("copit")) Then
                        .copie = rs.Item("copit")
                        If .copie = 0 Then
                            .copie = 1
                        End If
                    Else
                        .copie = 1
                    End If

                    .id_nome_fattura_elettronica_sdi = rs.Item("idfe").ToString
                    ' gg1 comes from the joined payment type, so a header with no matching payment
                    ' row gets giorni1 0.
                    If IsNumeric(rs.Item("gg1")) Then
                        .giorni1 = rs.Item("gg1")
                    Else
                        .giorni1 = 0
                    End If
                    .pathallegatofile = rs.Item("pathpdfallegato").ToString
                    .pathallegatofilefe = rs.Item("pathpdfallegatofe").ToString
                End With
            End If
            ' The reader is closed before the command and connection are released. The filled
            ' object is handed to ritorno before its local reference is cleared.
            rs.Close()
            rs = Nothing
            ritorno = record
            record = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            ' On any error the user sees the message and the caller gets Nothing. This is how a
            ' failure is told apart from a missing header, which returns an empty object.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Errore dettagli record")
            ritorno = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' Advances the counter stored in the indici row with idindice 47 and returns the new value.
    ''' The increment and the read run inside one transaction. If any step before the commit fails,
    ''' it rolls back and returns -1.
    ''' </summary>
    Public Function contatore_record(ByVal anno As Integer) As Integer
        Dim ritorno As Integer
        Dim conn As New OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        conn.ConnectionString = Me.stringa_di_connesione
        conn.Open()
        Try
            ' ritorno starts at -1, so the method returns -1 unless it reaches the assignment
            ' after the commit.
            ritorno = -1
            transazione = conn.BeginTransaction
            'CERCO ULTIMO INDICE
            Dim inumero As Integer
            ' One command object carries both statements of the transaction.
            Dim cmd As New OleDbCommand
            ' The counter row is incremented first, so it stays locked until the commit. Concurrent
            ' callers wait here and then read the value this call has written.
            query = "UPDATE indici SET numeroindice=numeroindice+1 WHERE idindice=47"
            cmd.Connection = conn
            cmd.CommandText = query
            ' OleDb rejects a command on a connection with a pending local transaction unless the
            ' command is given that transaction, so this assignment is required for both
            ' statements.
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            ' The read subtracts one and the next line adds it back, so the net result is the
            ' value just written. Worked through: a stored 41 becomes 42 after the UPDATE, the
            ' SELECT returns 41, and inumero ends at 42, which is what the caller receives.
            query = "SELECT numeroindice-1 FROM indici WHERE idindice=47"
            cmd.CommandText = query
            ' The reused command still carries the transaction set above. The scalar result is
            ' converted implicitly to Integer.
            inumero = cmd.ExecuteScalar
            inumero = inumero + 1
            cmd.Dispose()
            cmd = Nothing
            'CONFERMO INDICE
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            conn.Dispose()
            conn.Close()
            conn = Nothing
            ' ritorno takes the number only after the commit and cleanup have run.
            ritorno = inumero
        Catch ex As Exception
            ' Rolling back undoes the UPDATE, so the counter is left unchanged when -1 is
            ' returned.
            transazione.Rollback()
            transazione.Dispose()
            transazione = Nothing
            conn.Dispose()
            conn.Close()
            conn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Contatore record")
            ritorno = -1
        End Try
        Return ritorno
    End Function

    ''' <summary>
    ''' Counts headers that share obj's document number and document type within a year. True means
    ''' the number is taken, and a warning box has already been shown to the user.
    ''' </summary>
    Public Function numero_fattura_gia_inserito(ByVal obj As tabella_testata_documenti) As Boolean
        Dim ritorno As Boolean = False
        Dim conn As New OleDbConnection
        conn.ConnectionString = Me.stringa_di_connesione
        conn.Open()
        Try
            ' The year comes from data_documento, not from obj.anno. A document dated in year N is
            ' therefore checked against anno N, even when obj.anno holds another value.
            Dim anno As Integer = obj.data_documento.Year
            ' COUNT(*) always returns one row, so ExecuteScalar yields a number even when nothing
            ' matches.
            query = "SELECT COUNT(*) FROM testata_documenti  WHERE numero_documento=@numero_documento AND fk_tipodocumento=@fk_tipodocumento AND anno=@anno"
            Dim cmd As New OleDbCommand
            ' Added in placeholder order (numero_documento, fk_tipodocumento, anno) because OleDb
            ' binds parameters by position.
            aggiungi_parametro(cmd, "@numero_documento", OleDbType.Integer, obj.numero_documento)
            aggiungi_parametro(cmd, "@fk_tipodocumento", OleDbType.Integer, obj.fk_tipodoc)
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, anno)
            cmd.Connection = conn
            cmd.CommandText = query
            Dim conta As Integer = cmd.ExecuteScalar
            ' A count of 1 or more means the number is already used for that type and year.
            If conta = 0 Then
                ritorno = False
            Else
                ritorno = True
                MsgBox("Numero documento già presente", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "DrateZo")
            End If
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "DrateZo")
            ' A failed check returns True, the same answer as a duplicate. A caller that refuses
            ' to save on True will therefore also refuse when the database cannot be queried.
            ritorno = True
        End Try
        Return ritorno
    End Function

End Class
