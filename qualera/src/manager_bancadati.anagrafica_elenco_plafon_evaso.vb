' Reads records from the anagrafica table into model_anagrafica objects and totals document
' amounts for one record and year, using the shared OleDb connection objcn and, where set, the
' transaction objTr. The list method builds its query from a fixed SELECT that keeps only active
' rows, then appends optional AND conditions taken from a filter object. The details method loads
' a single record by id or by partita_iva and reads more joined columns. Both methods need objcn
' to be already open. On failure they show a message box and return Nothing. plafon_evaso runs two
' sum queries over document rows and returns the first sum minus the second, floored at zero.
Imports System.Data.OleDb
Imports ixtelio.function_iva
Imports ixtelio.function_documenti
Imports ixtelio.function_stringhe
Imports qualera.generazione_costanti
Imports ixtelio.function_dataora
Imports System.Security.Cryptography
Imports System.Math
Imports ixtelio
Imports System.ServiceModel
Imports ixtelio.service_dataprovider
Imports System.Net.Sockets
Imports System.Collections.Generic
Imports ixtelio.modello_documento
Imports ixtelio.function_numerazioni_documenti
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.Xml
Imports System.Linq
Imports System.Web
Imports ixtelio.function_liquidazione
Imports ixtelio.separatore_migliaia
Imports Newtonsoft.Json.Linq
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Environment
Imports ixtelio.function_dichiarazione_intento
Imports System.Data
Imports System.Web.Mail
Imports System.Text.RegularExpressions.Regex
Imports System.Xml.XPath

Partial Public Class manager_bancadati
    Inherits Database

#Region "TABELLA ANAGRAFICHE"


    ''' <summary>
    ''' Restituisce l'elenco delle anagrafiche in archivio in base all'obj passato come parametro
    ''' </summary>
    Public Function elenco_record_tabella_anagrafica(ByVal obj As model_anagrafica) As List(Of model_anagrafica)
        ' lista_anagrafiche stays Nothing until the query has run, so the caller gets Nothing when
        ' the connection is not open or an exception is caught, but an empty list when the query
        ' simply matches no rows; callers must handle both cases.
        Dim lista_anagrafiche As List(Of model_anagrafica) = Nothing
        ' Declared outside the Try so the Catch block can still close a reader that a failure left
        ' open.
        Dim data_reader As OleDbDataReader = Nothing
        Try
            ' The method never opens the connection itself; if objcn is not open it only shows the
            ' connection error message and returns Nothing.
            If objcn.State = Data.ConnectionState.Open Then
                Dim cmd As OleDbCommand
                ' The base WHERE always keeps only rows with disattivaanag false, and every later
                ' filter is appended with AND, so this clause must stay in place. The LEFT JOINs
                ' keep a record even when its price list, VAT rate, payment type or bank is
                ' missing; the joined description columns then come back NULL and become empty
                ' strings through ToString below.
                Dim sql_text As String = "SELECT id_anagrafica,denominazione,codice,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,telefono" &
            ",fax,email,sito_web,cellulare,referente,cliente,fornitore,sconto,fk_listino" &
            ",listino_vendite.descrizione_listino AS ds_list,annotazione,ds_nazione,fk_iva,aliquote_iva.codice_iva AS cd_iva,fk_pagamento " &
            ",tipi_pagamenti.descrizione_pagamento AS ds_pag,fk_banca ,banca.descrizione_banca AS ds_banc,coordinate_bancarie,cfe" &
            ",trasportatore,completa,plafon,statoditta,codice2,esportato,idpaese" &
            ",codprov,codcom,pedanedate,pedanerese,plafonpedane,autoft,ft,ricv,espsiancf" &
    " FROM (((anagrafica " &
            " LEFT JOIN listino_vendite ON anagrafica.fk_listino=listino_vendite.id_listino)" &
            " LEFT JOIN aliquote_iva ON anagrafica.fk_iva=aliquote_iva.id_iva)" &
            " LEFT JOIN tipi_pagamenti ON anagrafica.fk_pagamento=tipi_pagamenti.id_pagamento)" &
            " LEFT JOIN banca ON anagrafica.fk_banca=banca.id_banca" &
            " WHERE disattivaanag=false"
                ' The command exists before the filters so each condition can add its parameter
                ' while the SQL text grows; OleDb binds parameters by position, so they are added
                ' in the same order as their placeholders appear in the text.
                cmd = New OleDbCommand

                ' With obj Nothing no filter is applied, and every active record is returned
                ' sorted by denominazione.
                If Not IsNothing(obj) Then
                    ' The three match flags choose the LIKE pattern: starts-with appends %,
                    ' contains wraps the value in %, ends-with puts % in front, so codice "AB"
                    ' becomes "AB%", "%AB%" or "%AB". Each true flag adds another parameter, so
                    ' the single placeholder gets exactly one value only when exactly one flag is
                    ' set.
                    If obj.codice <> "" Then
                        sql_text &= " AND codice LIKE @codice"

                        If obj.vocicheiniziano = True Then
                            aggiungi_parametro(cmd, "@codice", OleDbType.VarChar, obj.codice + "%")
                        End If
                        If obj.vocichecontengono = True Then
                            aggiungi_parametro(cmd, "@codice", OleDbType.VarChar, "%" + obj.codice + "%")
                        End If
                        If obj.vocichefiniscono = True Then
                            aggiungi_parametro(cmd, "@codice", OleDbType.VarChar, "%" + obj.codice)
                        End If
                    End If

                    ' The same match flags serve every text filter in one call, so codice,
                    ' denominazione, citta, partita_iva and codice_fiscale are all matched the
                    ' same way, e.g. all as starts-with.
                    If obj.denominazione <> "" Then
                        sql_text &= " AND denominazione LIKE @denominazione"
                        If obj.vocicheiniziano = True Then
                            aggiungi_parametro(cmd, "@denominazione", OleDbType.VarChar, obj.denominazione + "%")
                        End If
                        If obj.vocichecontengono = True Then
                            aggiungi_parametro(cmd, "@denominazione", OleDbType.VarChar, "%" + obj.denominazione + "%")
                        End If
                        If obj.vocichefiniscono = True Then
                            aggiungi_parametro(cmd, "@denominazione", OleDbType.VarChar, "%" + obj.denominazione)
                        End If
                    End If


                    ' City filter, built with the same pattern rules as the code and name filters
                    ' above.
                    If obj.citta <> "" Then
                        sql_text &= " AND citta LIKE @citta"
                        If obj.vocicheiniziano = True Then
                            aggiungi_parametro(cmd, "@citta", OleDbType.VarChar, obj.citta + "%")
                        End If
                        If obj.vocichecontengono = True Then
                            aggiungi_parametro(cmd, "@citta", OleDbType.VarChar, "%" + obj.citta + "%")
                        End If
                        If obj.vocichefiniscono = True Then
                            aggiungi_parametro(cmd, "@citta", OleDbType.VarChar, "%" + obj.citta)
                        End If
                    End If

                    ' partita_iva is matched with LIKE here, unlike the exact match in the details
                    ' method.
                    If obj.partita_iva <> "" Then
                        sql_text &= " AND partita_iva LIKE @partita_iva"
                        If obj.vocicheiniziano = True Then
                            aggiungi_parametro(cmd, "@partita_iva", OleDbType.VarChar, obj.partita_iva + "%")
                        End If
                        If obj.vocichecontengono = True Then
                            aggiungi_parametro(cmd, "@partita_iva", OleDbType.VarChar, "%" + obj.partita_iva + "%")
                        End If
                        If obj.vocichefiniscono = True Then
                            aggiungi_parametro(cmd, "@partita_iva", OleDbType.VarChar, "%" + obj.partita_iva)
                        End If
                    End If

                    ' An empty codice_fiscale adds no condition; an empty string cannot be used to
                    ' look for records without a fiscal code.
                    If obj.codice_fiscale <> "" Then
                        sql_text &= " AND codice_fiscale LIKE @codice_fiscale"
                        If obj.vocicheiniziano = True Then
                            aggiungi_parametro(cmd, "@codice_fiscale", OleDbType.VarChar, obj.codice_fiscale + "%")
                        End If
                        If obj.vocichecontengono = True Then
                            aggiungi_parametro(cmd, "@codice_fiscale", OleDbType.VarChar, "%" + obj.codice_fiscale + "%")
                        End If
                        If obj.vocichefiniscono = True Then
                            aggiungi_parametro(cmd, "@codice_fiscale", OleDbType.VarChar, "%" + obj.codice_fiscale)
                        End If
                    End If

                    ' A True flag requires the column to be True, while False adds no condition at
                    ' all, so these filters only narrow the result and cannot select rows where,
                    ' for example, cliente is False.
                    If obj.cliente = True Then
                        sql_text &= " AND cliente=@cliente"
                        aggiungi_parametro(cmd, "@cliente", OleDbType.Boolean, True)
                    End If
                    If obj.fornitore = True Then
                        sql_text &= " AND fornitore=@fornitore"
                        aggiungi_parametro(cmd, "@fornitore", OleDbType.Boolean, True)
                    End If
                    If obj.trasportatore = True Then
                        sql_text &= " AND trasportatore=@trasportatore"
                        aggiungi_parametro(cmd, "@trasportatore", OleDbType.Boolean, True)
                    End If
                    ' tecnico can be filtered here, but the list does not read it back into the
                    ' model; only the details method loads it.
                    If obj.tecnico = True Then
                        sql_text &= " AND tecnico=@tecnico"
                        aggiungi_parametro(cmd, "@tecnico", OleDbType.Boolean, True)
                    End If
                    If obj.completa = True Then
                        sql_text &= " AND completa=@completa"
                        aggiungi_parametro(cmd, "@completa", OleDbType.Boolean, True)
                    End If
                    ' esportato asks for the records still to export, as tipo_anagrafica.daesportare
                    ' does in ixtelio's list of the same table.
                    If obj.esportato = True Then
                        sql_text &= " AND esportato=@esportato"
                        aggiungi_parametro(cmd, "@esportato", OleDbType.Boolean, False)
                    End If
                    ' autofattura, emette_fattura and ricevuta_fiscale are stored in the columns
                    ' autoft, ft and ricv respectively.
                    If obj.autofattura = True Then
                        sql_text &= " AND autoft=@autoft"
                        aggiungi_parametro(cmd, "@autoft", OleDbType.Boolean, True)
                    End If
                    If obj.emette_fattura = True Then
                        sql_text &= " AND ft=@ft"
                        aggiungi_parametro(cmd, "@ft", OleDbType.Boolean, True)
                    End If
                    If obj.ricevuta_fiscale = True Then
                        sql_text &= " AND ricv=@ricv"
                        aggiungi_parametro(cmd, "@ricv", OleDbType.Boolean, True)
                    End If

                End If
                ' ORDER BY is appended only after every filter so it stays the last clause of the
                ' statement.
                sql_text &= " ORDER BY denominazione"
                cmd.CommandText = sql_text
                ' ADO.NET requires a command on a connection with a pending local transaction to
                ' be enlisted in that transaction, so objTr is attached whenever it is set.
                If Not IsNothing(objTr) Then cmd.Transaction = objTr

                cmd.Connection = objcn
                data_reader = cmd.ExecuteReader
                ' Only the command reference is dropped here; the open reader keeps the result
                ' set.
                cmd = Nothing
                lista_anagrafiche = New List(Of model_anagrafica)
                If data_reader.HasRows Then
                    While data_reader.Read
                        ' Each row becomes a new model. Text columns go through ToString, so NULL
                        ' becomes an empty string, while flags and foreign keys such as cliente
                        ' and fk_listino are assigned straight from the column value.
                        Dim anagrafica As New model_anagrafica
                        With anagrafica
                            .id_anagrafica = data_reader.Item("id_anagrafica")
                            .codice = data_reader.Item("codice").ToString
                            .denominazione = data_reader.Item("denominazione").ToString
                            .indirizzo = data_reader.Item("indirizzo").ToString
                            .cap = data_reader.Item("cap").ToString
                            .citta = data_reader.Item("citta").ToString
                            .prov = data_reader.Item("prov").ToString
                            .partita_iva = data_reader.Item("partita_iva").ToString
                            .codice_fiscale = data_reader.Item("codice_fiscale").ToString
                            .telefono = data_reader.Item("telefono").ToString
                            .fax = data_reader.Item("fax").ToString
                            .email = data_reader.Item("email").ToString
                            .sito_web = data_reader.Item("sito_web").ToString
                            .cellulare = data_reader.Item("cellulare").ToString
                            .referente = data_reader.Item("referente").ToString
                            .cliente = data_reader.Item("cliente")
                            .fornitore = data_reader.Item("fornitore")
                            ' sconto is kept as text, not converted to a number.
                            .sconto = data_reader.Item("sconto").ToString
                            .fk_listino = data_reader.Item("fk_listino")
                            .descrizione_listino = data_reader.Item("ds_list").ToString
                            .annotazione_destinazione = data_reader.Item("annotazione").ToString
                            .descrizione_nazione = data_reader.Item("ds_nazione").ToString
                            .fk_iva = data_reader.Item("fk_iva")
                            .descrizione_codice_iva = data_reader.Item("cd_iva").ToString
                            .fk_pagamento = data_reader.Item("fk_pagamento")
                            .descrizione_pagamento = data_reader.Item("ds_pag").ToString
                            .fk_banca = data_reader.Item("fk_banca")
                            .descrizione_banca = data_reader.Item("ds_banc").ToString
                            .coordinate_bancarie = data_reader.Item("coordinate_bancarie").ToString
                            .trasportatore = data_reader.Item("trasportatore")
                            .completa = data_reader.Item("completa")

                            ' plafon, pedanedate, plafonpedane and pedanerese fall back to 0 when
                            ' NULL or not numeric, so a stored 0 and a missing value look the same
                            ' to the caller.
                            If IsNumeric(data_reader.Item("plafon")) Then
                                .plafon = CDbl(data_reader.Item("plafon"))
                            Else
                                .plafon = 0
                            End If
                            .stato_ditta = data_reader.Item("statoditta").ToString
                            .codice2 = data_reader.Item("codice2").ToString
                            .esportato = data_reader.Item("esportato")
                            .id_paese = data_reader.Item("idpaese").ToString
                            .codice_provincia = data_reader.Item("codprov").ToString
                            .codice_comune = data_reader.Item("codcom").ToString
                            ' The cfe column fills codice_fattureelettronica.
                            .codice_fattureelettronica = data_reader.Item("cfe").ToString
                            If IsNumeric(data_reader.Item("pedanedate")) Then
                                .pedane_date = CDbl(data_reader.Item("pedanedate"))
                            Else
                                .pedane_date = 0
                            End If
                            If IsNumeric(data_reader.Item("plafonpedane")) Then
                                .plafon_pedane = CDbl(data_reader.Item("plafonpedane"))
                            Else
                                .plafon_pedane = 0
                            End If
                            If IsNumeric(data_reader.Item("pedanerese")) Then
                                .pedane_rese = CDbl(data_reader.Item("pedanerese"))
                            Else
                                .pedane_rese = 0
                            End If
                            ' These four flags are assigned directly like the other boolean
                            ' columns above.
                            .autofattura = data_reader.Item("autoft")
                            .emette_fattura = data_reader.Item("ft")
                            .ricevuta_fiscale = data_reader.Item("ricv")
                            .esporta_sian_come_cdo_fisc = data_reader.Item("espsiancf")
                        End With
                        lista_anagrafiche.Add(anagrafica)
                    End While
                End If
                ' On the success path the reader is closed here; the Catch handles the failure
                ' path.
                data_reader.Close()
                data_reader = Nothing
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' On any error the reader is closed if still open, and a critical message box names
            ' the method. Nothing is returned, so rows already read are discarded.
            If data_reader IsNot Nothing AndAlso Not data_reader.IsClosed Then data_reader.Close()
            MsgBox(ex.Message + " - elenco_record_tabella_anagrafica", MsgBoxStyle.Critical, "DrateZo")
            lista_anagrafiche = Nothing
        End Try
        Return lista_anagrafiche
    End Function

    ''' <summary>
    ''' Ricava tutti i dettagli dell'anagrafica selezionata
    ''' </summary>
    Public Function dettagli_record_tabella_anagrafica(ByVal obj As model_anagrafica) As model_anagrafica
        ' anagrafica remains Nothing when no row matches, when the connection is closed and on any
        ' error, so callers must test for Nothing before using the result.
        Dim anagrafica As model_anagrafica = Nothing
        Dim data_reader As OleDbDataReader = Nothing
        Try
            If objcn.State = Data.ConnectionState.Open Then
                Dim cmd As OleDbCommand
                ' Selects more columns than the list query: agent, birth data, certificate,
                ' contract note and the plafond article with its cultivar. anagrafica.codice and
                ' anagrafica.fk_iva are read back under the aliases cd and fkiv. aliquote_iva is
                ' joined a second time as aliva on the same key to supply dsiva. Cultivar is
                ' reached through articoli, so dscult is the cultivar of the plafond article and
                ' is NULL when fkartplafon is not set.
                Dim sql_text As String = "SELECT id_anagrafica,denominazione,anagrafica.codice AS cd,indirizzo,cap,citta,prov,partita_iva,codice_fiscale,telefono" &
            ",fax,email,sito_web,cellulare,referente,cliente,fornitore,sconto,fk_listino" &
            ",listino_vendite.descrizione_listino AS ds_list,annotazione,ds_nazione,anagrafica.fk_iva AS fkiv,aliquote_iva.codice_iva AS cd_iva" &
            ",aliquote_iva.descrizione_iva AS ds_iva,fk_pagamento " &
            ",tipi_pagamenti.descrizione_pagamento AS ds_pag,fk_banca ,banca.descrizione_banca AS ds_banc,coordinate_bancarie" &
            ",annotazione_doc,trasportatore,nome,cognome,luogo_di_nascita,data_di_nascita,cod_fisco,sesso,statoditta,email_acq" &
            ",email_vend,indagg,fkagente,agenti.denominazione_agente AS dnagente,plafon,cfe,codisc,dsdi,completa,idpaese" &
            ",esportato,codprov,codcom,autoft,ft,committente,aliva.descrizione_iva AS dsiva,pedanedate,pedanerese,plafonpedane" &
            ",cciaa1,ricv,espsiancf,fkartplafon,scadcert,ncert,plafoncert,articoli.descrizione AS dsart" &
            ",annotazionecontratto,tecnico,cultivar.descrizione_cultivar AS dscult" &
                " FROM (((((((anagrafica " &
            " LEFT JOIN listino_vendite ON anagrafica.fk_listino=listino_vendite.id_listino)" &
            " LEFT JOIN aliquote_iva ON anagrafica.fk_iva=aliquote_iva.id_iva)" &
            " LEFT JOIN tipi_pagamenti ON anagrafica.fk_pagamento=tipi_pagamenti.id_pagamento)" &
            " LEFT JOIN banca ON anagrafica.fk_banca=banca.id_banca)" &
            " LEFT JOIN agenti ON anagrafica.fkagente=agenti.id_agente)" &
            " LEFT JOIN aliquote_iva AS aliva ON anagrafica.fk_iva=aliva.id_iva)" &
            " LEFT JOIN articoli ON articoli.id_prodotto=anagrafica.fkartplafon)" &
            " LEFT JOIN cultivar ON articoli.fkcultivar=cultivar.id_cultivar" &
                " WHERE disattivaanag=false"
                cmd = New OleDbCommand

                ' The id takes priority: when both id and partita_iva are given, partita_iva on
                ' obj is cleared so only the id filters the query. An obj of Nothing fails here
                ' and ends in the Catch, returning Nothing.
                If obj.id_anagrafica <> 0 And obj.partita_iva <> "" Then obj.partita_iva = ""
                ' With neither an id nor a partita_iva, no key filter is added and the first
                ' active row the query returns is loaded.
                If obj.id_anagrafica <> 0 Then
                    sql_text &= " AND id_anagrafica=@id_anagrafica"
                    aggiungi_parametro(cmd, "@id_anagrafica", OleDbType.Integer, obj.id_anagrafica)
                End If
                ' partita_iva is an exact match here; if several active records share it, only the
                ' first row returned is loaded, and without ORDER BY which one comes first is not
                ' fixed.
                If obj.partita_iva <> "" Then
                    sql_text &= " AND partita_iva=@partita_iva"
                    aggiungi_parametro(cmd, "@partita_iva", OleDbType.VarChar, obj.partita_iva + "")
                End If
                cmd.CommandText = sql_text

                cmd.Connection = objcn
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                data_reader = cmd.ExecuteReader
                cmd = Nothing
                ' Only the first row is read even if the query matched more.
                If data_reader.HasRows Then
                    data_reader.Read()
                    anagrafica = New model_anagrafica
                    With anagrafica
                        .id_anagrafica = data_reader.Item("id_anagrafica")
                        .codice = data_reader.Item("cd").ToString
                        .denominazione = data_reader.Item("denominazione").ToString
                        .indirizzo = data_reader.Item("indirizzo").ToString
                        .cap = data_reader.Item("cap").ToString
                        .citta = data_reader.Item("citta").ToString
                        .prov = data_reader.Item("prov").ToString
                        .partita_iva = data_reader.Item("partita_iva").ToString
                        .codice_fiscale = data_reader.Item("codice_fiscale").ToString
                        .telefono = data_reader.Item("telefono").ToString
                        .fax = data_reader.Item("fax").ToString
                        .email = data_reader.Item("email").ToString
                        .sito_web = data_reader.Item("sito_web").ToString
                        .cellulare = data_reader.Item("cellulare").ToString
                        .referente = data_reader.Item("referente").ToString
                        .cliente = data_reader.Item("cliente")
                        .fornitore = data_reader.Item("fornitore")
                        .sconto = data_reader.Item("sconto").ToString
                        .fk_listino = data_reader.Item("fk_listino")
                        .descrizione_listino = data_reader.Item("ds_list").ToString
                        .annotazione_destinazione = data_reader.Item("annotazione").ToString
                        .descrizione_nazione = data_reader.Item("ds_nazione").ToString
                        ' The VAT key comes from the fkiv alias, not from the plain fk_iva name
                        ' used in the list query.
                        .fk_iva = data_reader.Item("fkiv")
                        .descrizione_codice_iva = data_reader.Item("cd_iva").ToString
                        ' The VAT description is appended to the code when present, e.g. code "A1"
                        ' with description "X" gives "A1 - X"; with no description the code stays
                        ' alone.
                        If data_reader.Item("ds_iva").ToString <> "" Then
                            .descrizione_codice_iva &= " - " & data_reader.Item("ds_iva").ToString
                        End If
                        .fk_pagamento = data_reader.Item("fk_pagamento")
                        .descrizione_pagamento = data_reader.Item("ds_pag").ToString
                        .fk_banca = data_reader.Item("fk_banca")
                        .descrizione_banca = data_reader.Item("ds_banc").ToString
                        .coordinate_bancarie = data_reader.Item("coordinate_bancarie").ToString
                        .annotazione_documento = data_reader.Item("annotazione_doc").ToString
                        .trasportatore = data_reader.Item("trasportatore")
                        .nome = data_reader.Item("nome").ToString
                        .cognome = data_reader.Item("cognome").ToString
                        .luogo_di_nascita = data_reader.Item("luogo_di_nascita").ToString
                        ' A missing or invalid birth date becomes an empty string rather than a
                        ' date value.
                        If IsDate(data_reader.Item("data_di_nascita")) Then
                            .data_nascita = data_reader.Item("data_di_nascita")
                        Else
                            .data_nascita = ""
                        End If
                        .cod_fisco = data_reader.Item("cod_fisco").ToString
                        .sesso = data_reader.Item("sesso").ToString
                        .stato_ditta = data_reader.Item("statoditta").ToString
                        .email_acquisti = data_reader.Item("email_acq").ToString
                        .email_vendite = data_reader.Item("email_vend").ToString
                        .indirizzo_aggiuntivo = data_reader.Item("indagg").ToString
                        ' fkagente falls back to 0 when NULL, which is also the case when the
                        ' record has no agent row to join.
                        If IsNumeric(data_reader.Item("fkagente")) Then
                            .fk_agente = data_reader.Item("fkagente")
                        Else
                            .fk_agente = 0
                        End If
                        .denominazione_agente = data_reader.Item("dnagente").ToString
                        ' plafon and the pedane quantities use the same 0 fallback as in the list
                        ' method.
                        If IsNumeric(data_reader.Item("plafon")) Then
                            .plafon = CDbl(data_reader.Item("plafon"))
                        Else
                            .plafon = 0
                        End If
                        .codice_fattureelettronica = data_reader.Item("cfe").ToString
                        .codiceceiscrizione = data_reader.Item("codisc").ToString
                        .descrizione_dichiarazione_intendo = data_reader.Item("dsdi").ToString
                        .completa = data_reader.Item("completa")
                        .id_paese = data_reader.Item("idpaese").ToString
                        .esportato = data_reader.Item("esportato")
                        .codice_provincia = data_reader.Item("codprov").ToString
                        .codice_comune = data_reader.Item("codcom").ToString
                        .autofattura = data_reader.Item("autoft")
                        .emette_fattura = data_reader.Item("ft")
                        ' committente, like the other flags, is assigned directly from the column.
                        .committente = data_reader.Item("committente")
                        .descrizione_iva = data_reader.Item("dsiva").ToString
                        If IsNumeric(data_reader.Item("pedanedate")) Then
                            .pedane_date = CDbl(data_reader.Item("pedanedate"))
                        Else
                            .pedane_date = 0
                        End If
                        If IsNumeric(data_reader.Item("plafonpedane")) Then
                            .plafon_pedane = CDbl(data_reader.Item("plafonpedane"))
                        Else
                            .plafon_pedane = 0
                        End If
                        If IsNumeric(data_reader.Item("pedanerese")) Then
                            .pedane_rese = CDbl(data_reader.Item("pedanerese"))
                        Else
                            .pedane_rese = 0
                        End If
                        .cciaa = data_reader.Item("cciaa1").ToString
                        .ricevuta_fiscale = data_reader.Item("ricv")
                        .esporta_sian_come_cdo_fisc = data_reader.Item("espsiancf")
                        ' fkartplafon falls back to 0 when NULL. The article description then gets
                        ' the cultivar appended, e.g. article "P" with cultivar "C" gives "P - C".
                        If IsNumeric(data_reader.Item("fkartplafon")) Then
                            .fk_articoloplafon = data_reader.Item("fkartplafon")
                        Else
                            .fk_articoloplafon = 0
                        End If
                        .descrizione_articolo_plafon = data_reader.Item("dsart").ToString
                        If data_reader.Item("dscult").ToString <> "" Then
                            .descrizione_articolo_plafon &= " - " & data_reader.Item("dscult").ToString
                        End If
                        ' scadcert follows the same rule as the birth date: a non-date value
                        ' becomes an empty string.
                        If IsDate(data_reader.Item("scadcert")) Then
                            .scadenza_cert = data_reader.Item("scadcert")
                        Else
                            .scadenza_cert = ""
                        End If
                        .numero_cert = data_reader.Item("ncert").ToString
                        ' plafoncert falls back to 0 when NULL or not numeric.
                        If IsNumeric(data_reader.Item("plafoncert")) Then
                            .plafoncert = CDbl(data_reader.Item("plafoncert"))
                        Else
                            .plafoncert = 0
                        End If
                        .annotazione_contratto = data_reader.Item("annotazionecontratto").ToString
                        .tecnico = data_reader.Item("tecnico")
                    End With
                End If
                ' Reader closed on the success path, including when no row matched.
                data_reader.Close()
                data_reader = Nothing
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' Same error handling as the list method: close any open reader, show the message,
            ' return Nothing.
            If data_reader IsNot Nothing AndAlso Not data_reader.IsClosed Then data_reader.Close()
            MsgBox(ex.Message + " - dettagli_record_tabella_anagrafica", MsgBoxStyle.Critical, "DrateZo")
            anagrafica = Nothing
        End Try
        Return anagrafica
    End Function

#End Region

#Region "DOCUMENTI"

    ''' <summary>
    '''  Restituisce l'importo utilizzato nel plafond dall'anagrafica nell'anno indicato,
    '''  al netto degli importi dei documenti di tipo 8
    ''' </summary>
    Public Function plafon_evaso(ByVal anno As Integer, ByVal idanagrafica As Integer, ByVal data As Object) As Double
        ' When data is not a date, for example Nothing or DBNull, today's date is used instead.
        Dim data_evasione As Date
        ' esito starts at 0 and stays 0 when the first sum is not numeric, i.e. when no row
        ' matches.
        Dim esito As Double = 0
        Try
            If IsDate(data) = False Then
                data_evasione = Date.Today
            Else
                data_evasione = CType(data, Date)
            End If
            Dim sql_text As String = ""
            ' The first sum adds importo_netto of rows whose header belongs to the given record
            ' and year, has usadi true, and whose VAT rate has dit true, excluding document type
            ' 8. The header join matches both id_testata and anno, so a row links only to the
            ' header of the same year. idanagrafica and anno are Integers written straight into
            ' the text, with no parameters.
            sql_text = "SELECT  SUM(importo_netto) AS totdc" &
                    " FROM (righe_documenti " &
                    " INNER JOIN aliquote_iva ON aliquote_iva.id_iva=righe_documenti.fk_iva)" &
                    " INNER JOIN testata_documenti ON testata_documenti.id_testata=righe_documenti.fk_testata AND testata_documenti.anno=righe_documenti.anno " &
                    " WHERE testata_documenti.fk_anagrafica=" & idanagrafica & " AND testata_documenti.anno=" & anno & " AND testata_documenti.usadi=true" &
                    " AND aliquote_iva.dit=true AND testata_documenti.fk_tipodocumento <>8"
            Dim risultato As Object
            Dim cmd As New OleDb.OleDbCommand
            With cmd
                .Connection = objcn
                .CommandText = sql_text
                ' ExecuteScalar returns the first column of the first row: the sum, or DBNull when
                ' no rows matched.
                risultato = .ExecuteScalar
                .Dispose()
            End With
            cmd = Nothing

            ' The second sum uses the same filters but keeps only document type 8; its total is
            ' subtracted from the first.
            sql_text = "SELECT  SUM(importo_netto) AS totdc" &
                    " FROM (righe_documenti " &
                    " INNER JOIN aliquote_iva ON aliquote_iva.id_iva=righe_documenti.fk_iva)" &
                    " INNER JOIN testata_documenti ON testata_documenti.id_testata=righe_documenti.fk_testata AND testata_documenti.anno=righe_documenti.anno " &
                    " WHERE testata_documenti.fk_anagrafica=" & idanagrafica & " AND testata_documenti.anno=" & anno & " AND testata_documenti.usadi=true" &
                    " AND aliquote_iva.dit=true AND testata_documenti.fk_tipodocumento=8"
            Dim risultato4 As Object
            Dim cmd2 As New OleDb.OleDbCommand
            With cmd2
                .Connection = objcn
                .CommandText = sql_text
                risultato4 = .ExecuteScalar
            End With
            cmd2 = Nothing
            ' totale_scontrini stays 0 when the second sum is DBNull.
            Dim totale_scontrini As Double = 0
            If IsNumeric(risultato4) Then totale_scontrini = Convert.ToDouble(risultato4)
            ' Worked values: a first sum of 1500 and a second of 200 give 1300; 100 and 300 give
            ' -200, which is floored to 0. If the first sum is DBNull the result is 0 whatever the
            ' second sum is.
            If IsNumeric(risultato) Then
                ' The subtraction is done on an Object through late binding, which relies on
                ' Option Strict being off.
                risultato = risultato - totale_scontrini
                If Convert.ToDouble(risultato) > 0 Then
                    esito = Convert.ToDouble(risultato)
                Else
                    esito = 0
                End If
            End If

        Catch ex As Exception
            ' On any error the message is shown and 0 is returned, so callers cannot tell a
            ' failure from a real zero total.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            esito = 0
        End Try
        Return esito
    End Function


#End Region


End Class
