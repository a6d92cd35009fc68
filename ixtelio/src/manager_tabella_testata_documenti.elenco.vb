' Reads document headers through OleDb and turns each result row into a tabella_testata_documenti
' object. It offers two listings: one sums pallet counts per document and pallet type, and the
' other returns the full header with customer, payment, transport and e-invoice data. Each method
' starts the shared query field from a fixed date-range SELECT and appends one condition for each
' filter set on obj, passing free-text values as positional OleDb parameters. Each opens its own
' connection and returns Nothing, not an empty list, when no row comes back or when an error has
' been shown in a message box.
Imports System.Data.OleDb

Partial Public Class manager_tabella_testata_documenti

    ''' <summary>
    ''' Lists documents dated between dal and al that carry pallets, one entry per document and
    ''' pallet type, with the customer text extended by carrier and pallet type so it can be shown
    ''' as one multi-line label.
    ''' </summary>
    Public Function elenco_pedane(dal As Date, al As Date, obj As tabella_testata_documenti, pedane As Boolean) As List(Of tabella_testata_documenti)
        ' Stays Nothing unless the reader returns at least one row, so callers get Nothing both
        ' for "no match" and for an error.
        Dim elenco As List(Of tabella_testata_documenti) = Nothing
        Dim connessione As New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        ' The connection is opened before the Try, so a failure to open is not caught here and
        ' reaches the caller without the message box.
        connessione.Open()
        Try
            ' LEFT JOINs keep headers that have no lines, no type, no pallet or no carrier, and
            ' those columns then come back as null. Dates are written as #month/day/year#
            ' literals, and rows with annota set are left out.
            query = "SELECT id_testata,data_documento,numero_documento,testata_documenti.lettera AS L,totale_documento,rimorchio,motrice,posizione,SUM(righe_documenti.pedane) AS totped,tipi_documenti.descrizione_documento AS ds_tpdoc,pedane.ds_pedane AS ds_ped,a1.denominazione AS dn,a2.denominazione AS tr,testata_documenti.anno AS andc FROM ((((testata_documenti " & _
                " LEFT JOIN righe_documenti ON testata_documenti.id_testata=righe_documenti.fk_testata AND testata_documenti.anno=righe_documenti.anno) LEFT JOIN tipi_documenti ON testata_documenti.fk_tipodocumento=tipi_documenti.id_tipodoc) LEFT JOIN pedane ON righe_documenti.fkped=pedane.id_pedane)" & _
                " LEFT JOIN anagrafica AS a1 ON testata_documenti.fk_anagrafica=a1.id_anagrafica) LEFT JOIN anagrafica AS a2 ON testata_documenti.fktrasp=a2.id_anagrafica" & _
                " WHERE data_documento BETWEEN  #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "# AND annota=false"
            Dim cmd As New OleDbCommand
            ' Numeric filters are added only when the key is greater than zero, so zero means
            ' "any". They are concatenated as numbers rather than bound as parameters.
            If obj.fk_trasportatore > 0 Then query = query & " AND testata_documenti.fktrasp=" & obj.fk_trasportatore
            If obj.fk_tipodoc > 0 Then query = query & " AND testata_documenti.fk_tipodocumento=" & obj.fk_tipodoc
            If obj.fk_agente > 0 Then query = query & " AND testata_documenti.fk_agente=" & obj.fk_agente
            ' WHERE runs before GROUP BY, so this filter also limits which lines are summed. A
            ' document with 3 pallets of the chosen type and 2 of another yields totped 3.
            If obj.fk_pedana > 0 Then query = query & " AND righe_documenti.fkped=" & obj.fk_pedana
            ' The position text is wrapped in % on both sides, so any position containing it
            ' matches.
            If obj.posizione <> "" Then
                query = query & " AND testata_documenti.posizione LIKE @testata_documenti.posizione"
                aggiungi_parametro(cmd, "@testata_documenti.posizione", OleDbType.VarChar, "%" & obj.posizione & "%")
            End If
            ' OleDb binds parameters by their order in the command, not by name, so each
            ' aggiungi_parametro call must come in the same order as its placeholder in the query
            ' text.
            If obj.numero_documento > 0 Then
                query = query & " AND testata_documenti.numero_documento=@testata_documenti.numero_documento"
                aggiungi_parametro(cmd, "@numero_documento", OleDbType.Integer, CStr(obj.numero_documento))
            End If
            If obj.lettera <> "" Then
                query = query & " AND testata_documenti.lettera=@testata_documenti.lettera"
                aggiungi_parametro(cmd, "@testata_documenti.lettera", OleDbType.VarChar, obj.lettera)
            End If
            ' Pallet description and carrier name are part of the grouping key. A document whose
            ' lines use two pallet types, say 3 of A and 2 of B, produces two rows with totped 3
            ' and 2.
            query = query & " GROUP BY id_testata,data_documento,numero_documento,testata_documenti.lettera,totale_documento,rimorchio,motrice,tipi_documenti.descrizione_documento,posizione,pedane.ds_pedane,a1.denominazione,a2.denominazione,testata_documenti.anno"
            cmd.Connection = connessione
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader

            ' Without this check elenco would be an empty list. With it, an empty result keeps
            ' elenco as Nothing.
            If dr.HasRows = True Then
                elenco = New List(Of tabella_testata_documenti)
                Do While dr.Read
                    Dim singolo_record As New tabella_testata_documenti
                    With singolo_record
                        .id_testata = dr("id_testata")
                        .anno = dr("andc")
                        .denominazione = dr("dn").ToString
                        .denominazione_trasportatore = dr("tr").ToString
                        ' The carrier, and below the pallet type, are appended on new lines to
                        ' denominazione, which becomes the display text for the row.
                        If .denominazione_trasportatore <> "" Then
                            .denominazione = .denominazione & vbCrLf & "Trasportatore: " & .denominazione_trasportatore
                        End If
                        .descrizione_tipodoc = dr("ds_tpdoc").ToString
                        .data_documento = dr("data_documento")
                        .numero_documento = dr("numero_documento")
                        .lettera = dr("L").ToString
                        .totale_documento = dr("totale_documento")
                        .targa_rimorchio = dr("rimorchio").ToString
                        .targa_motrice = dr("motrice").ToString
                        .posizione = dr("posizione").ToString
                        ' SUM over lines whose pallet count is null, or over a header with no
                        ' lines, gives a null, which IsNumeric rejects, so the total falls back to
                        ' 0.
                        If IsNumeric(dr("totped")) = True Then
                            .totale_pedane = dr("totped")
                        Else
                            .totale_pedane = 0
                        End If
                        .descrizione_pedane = dr("ds_ped").ToString
                        If .descrizione_pedane <> "" Then
                            .denominazione = .denominazione & vbCrLf & "Tipo pedana: " & .descrizione_pedane
                        End If
                    End With
                    ' Rows with no pallets, including those forced to 0 above, are dropped, so a
                    ' document can be matched by the query and still not appear.
                    If singolo_record.totale_pedane > 0 Then
                        elenco.Add(singolo_record)
                    End If
                Loop

                elenco_pedane = elenco
            End If
            ' Reader, command and connection are released here only on the success path.
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            ' On any error the connection is closed and disposed, the message is shown, and
            ' Nothing is returned to the caller.
            connessione.Close() : connessione.Dispose() : connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try
        Return elenco
    End Function

    ''' <summary>
    ''' Lists full document headers dated between dal and al, ordered by date and number, applying
    ''' the filters set on obj. The pedane flag and the payment-search flags of obj also decide
    ''' which rows are kept after reading.
    ''' </summary>
    Public Function elenco_record(dal As Date, al As Date, obj As tabella_testata_documenti, pedane As Boolean) As List(Of tabella_testata_documenti)
        Dim elenco As List(Of tabella_testata_documenti) = Nothing
        Dim connessione As New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            ' Eight LEFT JOINs add the descriptions for customer, document type, price list, bank,
            ' payment, reason, transport, port and appearance. They keep the header even when a
            ' key points to no row.
            query = "SELECT id_testata,fk_tipodocumento,tipi_documenti.descrizione_documento AS ds_tpdoc,fk_anagrafica,anagrafica.denominazione AS dn1,anagrafica.codice AS cd1,anagrafica.indirizzo AS ind1,anagrafica.cap AS cp1,anagrafica.citta AS cit1,anagrafica.prov AS pr1,anagrafica.partita_iva AS pi1,anagrafica.codice_fiscale AS cf1,dest_denominazione,dest_indirizzo,dest_cap,dest_citta,dest_prov," & _
                "testata_documenti.fk_listino AS fklst,listino_vendite.descrizione_listino AS ds_lst,data_documento,numero_documento,testata_documenti.lettera AS lt_doc,totale_imponibile,totale_iva,spese_incasso ,spese_trasporto,bolli ,totale_documento,importo_pagato,abbuono,residuo_dapagare,testata_documenti.fk_banca AS fkbn,banca.descrizione_banca AS ds_banc,testata_documenti.fk_pagamento AS fkpg,tipi_pagamenti.descrizione_pagamento AS ds_pag," & _
                "fk_causale,causali.descrizione_causale AS ds_caus,fk_trasporto,trasporti.descrizione_trasporto AS ds_trsp,fk_porto,porto.descrizione_porto AS ds_prt,fk_aspetto,aspetto.descrizione_aspetto AS ds_asp,annotazioni1,testata_documenti.anno AS tsanno,allega,pagato,posizione,trasbordo,ritena,ritacc,ritpag,utile," & _
                "riford,utileperc,totaqc_1,nomefe,statofe,rimorchio,motrice,utile_cedi,totacqlist,inviatasdi,fktrasp,dstrasp,totalepedane,blmag,totaledasaldare,tipofatt,attive,idfe,notfe,fk_agente FROM ((((((((testata_documenti " & _
                " LEFT JOIN anagrafica ON testata_documenti.fk_anagrafica=anagrafica.id_anagrafica)" & _
                " LEFT JOIN tipi_documenti ON testata_documenti.fk_tipodocumento=tipi_documenti.id_tipodoc)" & _
                " LEFT JOIN listino_vendite ON testata_documenti.fk_listino=listino_vendite.id_listino)" & _
                " LEFT JOIN banca ON testata_documenti.fk_banca=banca.id_banca) LEFT JOIN tipi_pagamenti ON testata_documenti.fk_pagamento=tipi_pagamenti.id_pagamento)" & _
                " LEFT JOIN causali ON testata_documenti.fk_causale=causali.id_causale) LEFT JOIN trasporti ON testata_documenti.fk_trasporto=trasporti.id_trasporto) LEFT JOIN porto ON testata_documenti.fk_porto=porto.id_porto) LEFT JOIN aspetto ON testata_documenti.fk_aspetto=aspetto.id_aspetto" & _
                " WHERE data_documento BETWEEN  #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "#"
            Dim cmd As New OleDbCommand
            ' The customer filter is appended before the pedane check.
            If obj.fk_anagrafica > 0 Then query = query & " AND fk_anagrafica=" & obj.fk_anagrafica
            If pedane = True Then
                ' Setting fk_anagrafica to 0 happens after the customer condition is already in
                ' the query text, so it does not remove that condition from this query.
                obj.fk_anagrafica = 0
                If obj.fk_trasportatore > 0 Then query = query & " AND fktrasp=" & obj.fk_trasportatore
            End If
            If obj.fk_tipodoc > 0 Then query = query & " AND fk_tipodocumento=" & obj.fk_tipodoc
            If obj.fk_agente > 0 Then query = query & " AND fk_agente=" & obj.fk_agente
            If obj.posizione <> "" Then
                query = query & " AND posizione LIKE @posizione"
                aggiungi_parametro(cmd, "@posizione", OleDbType.VarChar, "%" & obj.posizione & "%")
            End If
            ' Unlike posizione, trasbordo must match exactly.
            If obj.trasbordo <> "" Then
                query = query & " AND trasbordo=@trasbordo"
                aggiungi_parametro(cmd, "@trasbordo", OleDbType.VarChar, obj.trasbordo)
            End If
            ' A single number is searched when only numero_documento is set. With both bounds set,
            ' for example 10 and 20, the query gets BETWEEN 10 AND 20. If numero_documento is 0,
            ' no number filter is added even when a_numero is set.
            If obj.numero_documento > 0 And obj.a_numero = 0 Then
                query = query & " AND numero_documento=@numero_documento"
                aggiungi_parametro(cmd, "@numero_documento", OleDbType.Integer, CStr(obj.numero_documento))
            End If
            If obj.numero_documento > 0 And obj.a_numero > 0 Then
                query = query & " AND numero_documento BETWEEN  " & obj.numero_documento & " AND " & obj.a_numero
            End If
            If obj.lettera <> "" Then
                query = query & " AND testata_documenti.lettera=@testata_documenti.lettera"
                aggiungi_parametro(cmd, "@testata_documenti.lettera", OleDbType.VarChar, obj.lettera)
            End If
            ' The two flags below it test nomefe in opposite ways, so setting both makes every row
            ' fail.
            If obj.fatture_da_inviare_sdi = True Then query = query & " AND inviatasdi=False"
            If obj.fatture_da_generare = True Then query = query & " AND nomefe=''"
            If obj.xml_generati = True Then query = query & " AND nomefe<>''"
            If obj.attiva_cerca_fatt = True Then
                query = query & " AND allega=@allega"
                ' The value is sent as the text form of the Boolean. Its name differs from the
                ' placeholder, but binding is by position, so only the order matters.
                aggiungi_parametro(cmd, "@fatturato", OleDbType.Boolean, CStr(obj.allega))
            End If
            ' These test flags on the joined document type. Both can be set at once, and then a
            ' type must have both flags.
            If obj.solo_attive = True Then query = query & " AND tipi_documenti.attv=true"
            If obj.solo_passive = True Then query = query & " AND tipi_documenti.passv=true"
            ' The ORDER BY is appended last, after every WHERE condition.
            query = query & " ORDER BY data_documento,numero_documento"
            cmd.Connection = connessione
            cmd.CommandText = query
            Dim dr As OleDbDataReader
            dr = cmd.ExecuteReader

            ' As in the pallet listing, an empty result leaves elenco as Nothing rather than an
            ' empty list.
            If dr.HasRows = True Then
                elenco = New List(Of tabella_testata_documenti)
                Do While dr.Read
                    Dim singolo_record As New tabella_testata_documenti
                    With singolo_record
                        .id_testata = dr("id_testata")
                        .fk_tipodoc = dr("fk_tipodocumento")
                        .fk_anagrafica = dr("fk_anagrafica")
                        .descrizione_tipodoc = dr("ds_tpdoc").ToString
                        .denominazione = dr("dn1").ToString
                        .codice = dr("cd1").ToString
                        .indirizzo = dr("ind1").ToString
                        .cap = dr("cp1").ToString
                        .citta = dr("cit1").ToString
                        .prov = dr("pr1").ToString
                        .partita_iva = dr("pi1").ToString
                        .codice_fiscale = dr("cf1").ToString
                        .denominazione_dest = dr("dest_denominazione").ToString
                        .indirizzo_dest = dr("dest_indirizzo").ToString
                        .cap_dest = dr("dest_cap").ToString
                        .citta_dest = dr("dest_citta").ToString
                        .prov_dest = dr("dest_prov").ToString
                        .fk_listino = dr("fklst")
                        .descrizione_listino = dr("ds_lst").ToString
                        .data_documento = dr("data_documento")
                        .numero_documento = dr("numero_documento")
                        .lettera = dr("lt_doc").ToString
                        .totale_imponibile = dr("totale_imponibile")
                        .totale_iva = dr("totale_iva")
                        .spese_incasso = dr("spese_incasso")
                        .spese_trasporto = dr("spese_trasporto")
                        .bolli = dr("bolli")
                        .totale_documento = dr("totale_documento")
                        .importo_pagato = dr("importo_pagato")
                        .abbuono = dr("abbuono").ToString
                        .residuo_da_pagare = dr("residuo_dapagare")
                        .fk_banca = dr("fkbn")
                        .denominazione_banca = dr("ds_banc").ToString
                        .fk_pagamento = dr("fkpg")
                        .descrizione_tipo_pagamento = dr("ds_pag").ToString
                        .fk_causale = dr("fk_causale")
                        .denominazione_causale = dr("ds_caus").ToString
                        .fk_trasporto = dr("fk_trasporto")
                        .descrizione_trasporto = dr("ds_trsp").ToString
                        .fk_porto = dr("fk_porto")
                        .descrizione_porto = dr("ds_prt").ToString
                        .fk_aspetto = dr("fk_aspetto")
                        .descrizione_aspetto = dr("ds_asp").ToString
                        .annotazioni1 = dr("annotazioni1").ToString
                        .anno = dr("tsanno")
                        .allega = dr("allega")
                        .pagato = dr("pagato")
                        .trasbordo = dr("trasbordo").ToString
                        ' Optional numeric columns use IsNumeric so that a null becomes 0 instead
                        ' of failing the assignment. Columns read without this check must hold a
                        ' value in every row.
                        If IsNumeric(dr("ritena")) = True Then
                            .ritenuta_enasarco = dr("ritena")
                        Else
                            .ritenuta_enasarco = 0
                        End If
                        If IsNumeric(dr("ritacc")) = True Then
                            .ritenuta_acconto = dr("ritacc")
                        Else
                            .ritenuta_acconto = 0
                        End If
                        .ritenuta_pagata = dr("ritpag")
                        If IsNumeric(dr("utile")) = True Then
                            .utile = dr("utile")
                        Else
                            .utile = 0
                        End If
                        ' The amount still owed is asked from totdovutocon only for a non-zero
                        ' total, reusing the connection that the reader is still using. A zero
                        ' total gives 0 directly.
                        If .totale_documento > 0 Or .totale_documento < 0 Then
                            .totale_dovuto = totdovutocon(.fk_tipodoc, .id_testata, .anno, .totale_documento, connessione)
                        Else
                            .totale_dovuto = 0
                        End If
                        .rifordine = dr("riford").ToString
                        If IsNumeric(dr("utileperc")) = True Then
                            .utile_in_percentuale = dr("utileperc")
                        Else
                            .utile_in_percentuale = 0
                        End If
                        If IsNumeric(dr("totaqc_1")) = True Then
                            .totale_acquisto = dr("totaqc_1")
                        Else
                            .totale_acquisto = 0
                        End If
                        .nome_fattura_elettronica = dr("nomefe").ToString
                        .stato_fattura_elettronica = dr("statofe").ToString
                        .targa_rimorchio = dr("rimorchio").ToString
                        .targa_motrice = dr("motrice").ToString
                        If IsNumeric(dr("utile_cedi")) = True Then
                            .utile_cedi = dr("utile_cedi")
                        Else
                            .utile_cedi = 0
                        End If
                        If IsNumeric(dr("totacqlist")) = True Then
                            .totale_acquisto_listino = dr("totacqlist")
                        Else
                            .totale_acquisto_listino = 0
                        End If
                        .inviata_sdi = dr("inviatasdi")
                        .blocca_eliminazione_magazzino = dr("blmag")
                        .id_nome_fattura_elettronica_sdi = dr("idfe").ToString
                        ' posizione is filled from the document's lines through elenco_posizioni
                        ' on the same connection, not from the header column of the same name.
                        Dim MAN_rg As New manager_tabella_righe_documenti(stringa_di_connesione)
                        .posizione = MAN_rg.elenco_posizioni(.id_testata, .anno, connessione)
                        MAN_rg = Nothing
                        If IsNumeric(dr("fktrasp")) = True Then
                            .fk_trasportatore = dr("fktrasp")
                        Else
                            .fk_trasportatore = 0
                        End If
                        .denominazione_trasportatore = dr("dstrasp").ToString
                        If IsNumeric(dr("totalepedane")) = True Then
                            .totale_pedane = dr("totalepedane")
                        Else
                            .totale_pedane = 0
                        End If
                        If IsNumeric(dr("totaledasaldare")) = True Then
                            .totale_da_saldare = dr("totaledasaldare")
                        Else
                            .totale_da_saldare = 0
                        End If
                        ' The record's solo_attive takes the header's attive column here, while on
                        ' obj the same field serves as a filter switch.
                        .solo_attive = dr("attive")
                        .notfiche_fattura_elettronica = dr("notfe").ToString
                        If IsNumeric(dr("fk_agente")) = True Then
                            .fk_agente = dr("fk_agente")
                        Else
                            .fk_agente = 0
                        End If
                    End With

                    ' With pedane set, only headers with a positive pallet total are kept, and the
                    ' payment flags are ignored.
                    If pedane = True Then
                        If singolo_record.totale_pedane > 0 Then
                            elenco.Add(singolo_record)
                        End If
                    ElseIf obj.attiva_cerca_pagamento = True Then
                        If obj.da_saldare = True Then
                            If singolo_record.totale_dovuto > 0 Or singolo_record.totale_dovuto < 0 Then
                                elenco.Add(singolo_record)
                            End If
                        End If
                        If obj.saldati = True Then
                            If singolo_record.totale_dovuto = 0 Then
                                elenco.Add(singolo_record)
                            End If
                        End If
                    Else
                        ' Without pallet or payment search, every row read is added.
                        elenco.Add(singolo_record)
                    End If
                Loop

                ' Assigning the function name and then returning elenco give the same value.
                elenco_record = elenco
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            ' Any exception, including one raised inside totdovutocon or elenco_posizioni, ends
            ' the whole listing. It shows the message and returns Nothing, so any rows gathered so
            ' far are lost.
            connessione.Close() : connessione.Dispose() : connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try
        ' Returns Nothing when the query matched no row, and otherwise the filtered list, which
        ' can still be empty after the checks in the loop.
        Return elenco
    End Function

End Class
