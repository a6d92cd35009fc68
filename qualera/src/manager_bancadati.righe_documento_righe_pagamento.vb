' Reads document lines and past prices from righe_documenti, and writes the payment-schedule rows
' of riepilogo_scadenza_pagamento_documenti. Every method uses the connection objcn and, when it
' is set, the transaction objTr that this partial class inherits. Each one builds an OleDbCommand
' with positional parameters, enlists it in objTr if set, and runs it. It then either maps the
' reader rows onto model objects or reports success as a Boolean. Exceptions are caught, shown in
' a message box and turned into Nothing or False, so callers must check the return value. Payment
' rows are keyed by id and year, and removing them by header either deletes them or only flags
' them with disattivapag, depending on the method called.
Imports System.Data.OleDb
Imports ixtelio.licenza

Partial Public Class manager_bancadati
    Inherits Database

#Region "Righe documenti"

    ''' <summary>
    ''' Returns every line of one document, picked by header id and year and ordered by id_riga.
    ''' Each line carries descriptions from the lot, packaging, sub-packaging, pallet, container and
    ''' article tables. The LEFT JOINs keep a line even when a lookup row is missing, and its
    ''' description then comes back as an empty string because DBNull.ToString gives one.
    ''' </summary>
    Public Function elenco_record_tabella_righeDocumento(obj As model_righeDocumenti) As List(Of model_righeDocumenti)
        Dim db_elenco As Collections.Generic.List(Of model_righeDocumenti) = Nothing
        Dim dr As OleDbDataReader = Nothing
        Try
            ' The connection must already be open; otherwise the error message is shown and
            ' control falls through to the last Return.
            If objcn.State = ConnectionState.Open Then
                Dim str As String
                ' Columns qualified with righe_documenti are aliased so the reader can address
                ' them by one name. The mapping below reads these aliases (annorg, fkart, cdlt and
                ' so on), so renaming one here means renaming it in dr.Item as well.
                str = "SELECT id_riga,fk_testata,righe_documenti.anno AS annorg,codice_articolo,righe_documenti.barcode AS barcode,fklottoconf,lotti.codice_lotto AS cdlt,fk_tipoimballo,imballi.descrizione_imballo AS dsimb,fksottoimballo,sottoimballo.descrizione_sottoim AS dssottoimb,psntcas,pslrdcas,fkped,pedane.ds_pedane AS dsped,fk_recipiente,recipienti.codice AS cdrec,lottorec1,righe_documenti.fk_articolo AS fkart,descrizione_articolo,annata,um,pclr,ptgl,pedane,colli,colli1,righe_documenti.peso_lordo AS peso_lordo,righe_documenti.peso_netto AS peso_netto,prezzo_netto,prezzo_ivato,sconto,prezzoscon,note_rigo,pzacq,pzord,differenza,utile_rigo,utileperc_rigo,importo_netto,importo_ivato,imposta,impnettoacq,righe_documenti.fk_iva AS fk_iva,cod_iva,descrizione_iva,iva,contcolli,pos1,targa1,mag,speseac,ritenuta,articoli.pcolore AS coloreRic,articoli.pscalarino AS scalarinoRic,articoli.pathart AS pathart " &
                        "FROM ((((( righe_documenti  LEFT JOIN lotti ON righe_documenti.fklottoconf=lotti.idlotto) LEFT JOIN imballi ON righe_documenti.fk_tipoimballo=imballi.id_imballo) LEFT JOIN sottoimballo ON righe_documenti.fksottoimballo=sottoimballo.id_sottoimballo) LEFT JOIN pedane ON righe_documenti.fkped=pedane.id_pedane) LEFT JOIN recipienti ON righe_documenti.fk_recipiente=recipienti.idrecipiente) LEFT JOIN articoli ON righe_documenti.fk_articolo=articoli.id_prodotto " &
                        "WHERE fk_testata=@fk_testata AND righe_documenti.anno=@righe_documenti.anno " &
                        "ORDER BY id_riga"
                Dim cmd_select As New OleDbCommand
                ' OleDb binds parameters by position, not by name, so only the order of these two
                ' calls matters and it must follow the placeholders in the WHERE clause. That is
                ' why the second placeholder receives obj.anno even though its text differs from
                ' the parameter name.
                aggiungi_parametro(cmd_select, "@fk_testata", OleDbType.Integer, obj.fk_testata)
                aggiungi_parametro(cmd_select, "@anno", OleDbType.Integer, obj.anno)
                cmd_select.CommandText = str
                ' While a transaction is pending on objcn, ADO.NET requires every command on that
                ' connection to carry it, otherwise execution throws; the same pattern recurs in
                ' every method below.
                If Not IsNothing(objTr) Then cmd_select.Transaction = objTr
                cmd_select.Connection = objcn
                dr = cmd_select.ExecuteReader()
                cmd_select = Nothing
                ' The list is created only after the query has run, so an empty list means no
                ' lines matched, while Nothing means the query never ran or failed.
                db_elenco = New List(Of model_righeDocumenti)
                If dr.HasRows Then
                    While dr.Read()
                        Dim risul As New model_righeDocumenti
                        With risul
                            ' Columns read with a bare CInt, CDbl or CBool must not be null; this
                            ' covers id_riga, fklottoconf, fk_tipoimballo, fk_recipiente, colli,
                            ' weights and amounts. A DBNull in any of them throws
                            ' InvalidCastException, the Catch drops the partial list and the
                            ' caller gets Nothing.
                            .id_riga = CInt(dr.Item("id_riga"))
                            .fk_testata = CInt((dr.Item("fk_testata")))
                            .anno = CInt(dr.Item("annorg"))
                            .codice_articolo = dr.Item("codice_articolo").ToString
                            .barcode = dr.Item("barcode").ToString
                            .fk_lotto_confezionato = CInt(dr.Item("fklottoconf"))
                            .codice_lotto = dr.Item("cdlt").ToString
                            .fk_imballo = CInt(dr.Item("fk_tipoimballo"))
                            .descrizione_imballo = dr.Item("dsimb").ToString
                            ' IsNumeric is False for DBNull as well as for non-numeric text, so
                            ' each optional column guarded this way falls back to 0 instead of
                            ' aborting the read.
                            If IsNumeric(dr.Item("fksottoimballo")) Then
                                .fk_sottoimballo = CInt(dr.Item("fksottoimballo"))
                            Else
                                .fk_sottoimballo = 0
                            End If
                            .descrizione_sotto_imballo = dr.Item("dssottoimb").ToString
                            If IsNumeric(dr.Item("psntcas")) Then
                                .peso_netto_cassetta = CDbl(dr.Item("psntcas"))
                            Else
                                .peso_netto_cassetta = 0
                            End If
                            If IsNumeric(dr.Item("pslrdcas")) Then
                                .peso_lordo_cassetta = CDbl(dr.Item("pslrdcas"))
                            Else
                                .peso_lordo_cassetta = 0
                            End If
                            If IsNumeric(dr.Item("fkped")) Then
                                .fk_pedana = CInt(dr.Item("fkped"))
                            Else
                                .fk_pedana = 0
                            End If
                            .descrizione_pedana = dr.Item("dsped").ToString
                            .fk_recipiente = CInt(dr.Item("fk_recipiente"))
                            .descrizione_recipiente = dr.Item("cdrec").ToString
                            .lottorec = dr.Item("lottorec1").ToString
                            ' The container lot is appended to the container description after a
                            ' colon only when one is stored: code R1 with lot 45 becomes R1:45,
                            ' while an empty lot leaves R1 unchanged.
                            If .lottorec <> "" Then .descrizione_recipiente = .descrizione_recipiente & ":" & .lottorec
                            .fk_articolo = CInt(dr.Item("fkart"))
                            .descrizione_articolo = dr.Item("descrizione_articolo").ToString
                            .annata = dr.Item("annata").ToString
                            .um = dr.Item("um").ToString
                            .colore = dr.Item("pclr").ToString
                            .taglie = dr.Item("ptgl").ToString
                            If IsNumeric(dr.Item("pedane")) Then
                                .pedane = CDbl(dr.Item("pedane"))
                            Else
                                .pedane = 0
                            End If
                            .colli = CDbl(dr.Item("colli"))
                            If IsNumeric(dr.Item("colli1")) Then
                                .totcolli = CDbl(dr.Item("colli1"))
                            Else
                                .totcolli = 0
                            End If
                            .peso_netto = CDbl(dr.Item("peso_netto"))
                            .peso_lordo = CDbl(dr.Item("peso_lordo"))
                            .prezzo_netto = CDbl(dr.Item("prezzo_netto"))
                            If IsNumeric(dr.Item("prezzo_ivato")) Then
                                .prezzo_ivato = CDbl(dr.Item("prezzo_ivato"))
                            Else
                                .prezzo_ivato = 0
                            End If
                            ' The discount is kept as text, not as a number, so a null simply
                            ' becomes an empty string.
                            .sconto = dr.Item("sconto").ToString
                            If IsNumeric(dr.Item("prezzoscon")) Then
                                .prezzo_scontato = CDbl(dr.Item("prezzoscon"))
                            Else
                                .prezzo_scontato = 0
                            End If
                            .note_rigo = dr.Item("note_rigo").ToString
                            If IsNumeric(dr.Item("pzacq")) Then
                                .prezzo_acquisto = CDbl(dr.Item("pzacq"))
                            Else
                                .prezzo_acquisto = 0
                            End If
                            If IsNumeric(dr.Item("pzord")) Then
                                .prezzo_ordine = CDbl(dr.Item("pzord"))
                            Else
                                .prezzo_ordine = 0
                            End If
                            If IsNumeric(dr.Item("differenza")) Then
                                .differenza = CDbl(dr.Item("differenza"))
                            Else
                                .differenza = 0
                            End If
                            If IsNumeric(dr.Item("utile_rigo")) Then
                                .utile_rigo = CDbl(dr.Item("utile_rigo"))
                            Else
                                .utile_rigo = 0
                            End If
                            If IsNumeric(dr.Item("utileperc_rigo")) Then
                                ' CInt rounds the stored percentage to the nearest integer and
                                ' sends halves to the even neighbour: 12.5 becomes 12, 13.5
                                ' becomes 14.
                                .utile_percentuale = CInt(dr.Item("utileperc_rigo"))
                            Else
                                .utile_percentuale = 0
                            End If
                            .importo_netto = CDbl(dr.Item("importo_netto"))
                            .importo_ivato = CDbl(dr.Item("importo_ivato"))
                            .imposta = CDbl(dr.Item("imposta"))
                            If IsNumeric(dr.Item("impnettoacq")) Then
                                .importo_netto_acquisto = CDbl(dr.Item("impnettoacq"))
                            Else
                                .importo_netto_acquisto = 0
                            End If
                            .fk_iva = CInt(dr.Item("fk_iva"))
                            .codice_iva = dr.Item("cod_iva").ToString
                            .descrizione_iva = dr.Item("descrizione_iva").ToString
                            .iva = CDbl(dr.Item("iva"))
                            ' These four flags are converted with CBool and no prior check, so a
                            ' null in contcolli, mag, speseac or ritenuta aborts the whole read.
                            .conteggio_acolli = CBool(dr.Item("contcolli"))
                            .posizione = dr.Item("pos1").ToString
                            .targa = dr.Item("targa1").ToString
                            .magazzino = CBool(dr.Item("mag"))
                            .spese_accessorie = CBool(dr.Item("speseac"))
                            .ritenuta = CBool(dr.Item("ritenuta"))
                            .partImage = dr.Item("pathart").ToString
                            .coloreRicerca = dr.Item("coloreRic").ToString
                            .scalarinoRicerca = dr.Item("scalarinoRic").ToString
                        End With
                        db_elenco.Add(risul)

                    End While
                End If
                ' An open OleDbDataReader keeps its connection busy, so it is closed before
                ' returning so that later commands on objcn can run.
                dr.Close()
                dr = Nothing
                Return db_elenco
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            ' The reader is closed on failure too, leaving the connection usable for the next
            ' command.
            If dr IsNot Nothing Then dr.Close()
            MsgBox(ex.Message & " - elenco_record_tabella_righeDocumento", MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try
        ' Reached only after the closed-connection branch, where db_elenco is still Nothing.
        Return db_elenco
    End Function

    'metodo per caricare tutti i prezzi legati al cliente e articolo 
    Public Function elenco_record_tabella_righeDocumento_prezzi_associati(obj As model_righeDocumenti) As List(Of model_righeDocumenti)
        Dim db_elenco As Collections.Generic.List(Of model_righeDocumenti) = Nothing
        Dim dr As OleDbDataReader = Nothing
        Try
            If objcn.State = ConnectionState.Open Then
                Dim str As String
                ' Prices come only from lines with a non-zero net price and disattivarg false. The
                ' INNER JOINs drop any line whose header (matched on both id and year) or document
                ' type is missing. The header's fk_anagrafica limits the history to one
                ' counterparty, and because newest documents come first, element 0 holds the
                ' latest price.
                str = "SELECT  prezzo_netto,sconto,tipi_documenti.descrizione_documento AS dsdoc,testata_documenti.data_documento AS data_documento,testata_documenti.numero_documento AS numero_documento,testata_documenti.lettera AS lettera " &
                        "FROM ( righe_documenti  INNER JOIN testata_documenti ON testata_documenti.id_testata=righe_documenti.fk_testata AND testata_documenti.anno=righe_documenti.anno) INNER JOIN tipi_documenti ON tipi_documenti.id_tipodoc=testata_documenti.fk_tipodocumento " &
                        "WHERE fk_articolo=@fk_articolo AND testata_documenti.fk_anagrafica=@testata_documenti.fk_anagrafica AND prezzo_netto <>0 AND disattivarg=false"
                str = str & " ORDER BY testata_documenti.data_documento DESC"
                Dim cmd_select As New OleDbCommand
                ' Positional binding again: the article comes first and the anagrafica second,
                ' following the WHERE clause.
                aggiungi_parametro(cmd_select, "@fk_articolo", OleDbType.Integer, obj.fk_articolo)
                aggiungi_parametro(cmd_select, "@testata_documenti.fk_anagrafica", OleDbType.Integer, obj.fk_anagrafica)
                cmd_select.CommandText = str
                If Not IsNothing(objTr) Then cmd_select.Transaction = objTr
                cmd_select.Connection = objcn
                dr = cmd_select.ExecuteReader()
                cmd_select = Nothing
                db_elenco = New List(Of model_righeDocumenti)
                If dr.HasRows Then
                    While dr.Read()
                        ' Only price, discount, document type, number, letter and date are filled;
                        ' every other property keeps its default, so these objects are not
                        ' complete document lines.
                        Dim risul As New model_righeDocumenti
                        With risul
                            .prezzo_netto = CDbl(dr.Item("prezzo_netto"))
                            .sconto = dr.Item("sconto").ToString
                            .tipo_documento = dr.Item("dsdoc").ToString
                            ' Number and date come from the header without a null check, so a null
                            ' there throws and the whole history comes back as Nothing.
                            .numero = CInt(dr.Item("numero_documento"))
                            .lettera = dr.Item("lettera").ToString
                            .data = CDate(dr.Item("data_documento"))
                        End With
                        db_elenco.Add(risul)
                    End While
                End If
                dr.Close()
                dr = Nothing
                Return db_elenco

            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            If dr IsNot Nothing Then dr.Close()
            MsgBox(ex.Message & " - elenco_record_tabella_righeDocumento_prezzi_associati", MsgBoxStyle.Critical, "DrateZo")
            Return Nothing
        End Try
        Return db_elenco
    End Function


#End Region

#Region "righe pagamento documenti"

    'Elimina i pagamenti esistenti nello storico
    Public Function elimina_righePagamentiagganciati(fktestata As Integer, anno As Integer) As Boolean
        ' Deletes every payment row of one header and year outright, unlike
        ' elimina_record_tabella_righePagamentoperTestata, which only flags them. The row count is
        ' not inspected, so the result is True once the command completes, even if nothing
        ' matched; False means the command threw.
        Dim continua_query As Boolean = False
        Try
            Dim str As String = ""
            str = "DELETE FROM riepilogo_scadenza_pagamento_documenti  WHERE fk_testata=@fk_testata AND anno=@anno"
            Dim cmd_del As New OleDbCommand(str, objcn)
            aggiungi_parametro(cmd_del, "@fk_testata", OleDbType.Integer, fktestata)
            aggiungi_parametro(cmd_del, "@anno", OleDbType.Integer, anno)
            If Not IsNothing(objTr) Then cmd_del.Transaction = objTr
            cmd_del.ExecuteNonQuery()
            cmd_del = Nothing
            continua_query = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return continua_query
    End Function

    ''' <summary>
    ''' Returns True only when exactly one row was inserted; any other count, or an exception, gives
    ''' False.
    ''' </summary>
    Public Function inserimento_record_tabella_righePagamento(obj As model_pagamenti) As Boolean
        Dim ins_pagamentib As Boolean = False
        Try
            ' An id of -1 is refused with the counter error message before anything else is
            ' checked.
            If obj.id_riepilogo_scadenza = -1 Then
                msg_Errore_contatore()
                Return False
            Else
                If objcn.State = ConnectionState.Open Then
                    ' A False answer from verifica_indice for this id and year pair stops the
                    ' insert with the index error message before the INSERT is built; it receives
                    ' objcn and objTr as well.
                    If verifica_indice("riepilogo_scadenza_pagamento_documenti", "id_riepilogo", "anno", obj.id_riepilogo_scadenza, obj.anno, objcn, objTr) = False Then
                        msg_Errore_indice()
                        Return False
                    End If
                    Dim str As String = ""
                    str = "INSERT INTO riepilogo_scadenza_pagamento_documenti (id_riepilogo,fk_testata,anno,scadenza,dtinc,entrate,uscite,saldata,modalitapag,fkrisorsa,commento,fksogg,fkbanca,fk_tipopag) VALUES (@id_riepilogo,@fk_testata,@anno,@scadenza,@dtinc,@entrate,@uscite,@saldata,@modalitapag,@fkrisorsa,@commento,@fksogg,@fkbanca,@fk_tipopag)"
                    Dim cmd As New OleDbCommand(str, objcn)
                    ' Parameters are added in exactly the order of the VALUES list because OleDb
                    ' matches them by position, so a new column needs its parameter at the same
                    ' spot.
                    aggiungi_parametro(cmd, "@id_riepilogo", OleDbType.Integer, obj.id_riepilogo_scadenza)
                    aggiungi_parametro(cmd, "@fk_testata", OleDbType.Integer, obj.fk_testata)
                    aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
                    aggiungi_parametro(cmd, "@scadenza", OleDbType.Date, obj.scadenza)
                    ' When data_incasso is not a valid date the column is written as NULL, so a
                    ' payment without a collection date stores no date at all.
                    If IsDate(obj.data_incasso) Then
                        aggiungi_parametro(cmd, "@dtinc", OleDbType.Date, obj.data_incasso)
                    Else
                        cmd.Parameters.AddWithValue("@dtinc", DBNull.Value)
                    End If

                    aggiungi_parametro(cmd, "@entrate", OleDbType.Double, obj.entrate)
                    aggiungi_parametro(cmd, "@uscite", OleDbType.Double, obj.uscite)
                    aggiungi_parametro(cmd, "@saldata", OleDbType.Boolean, obj.saldata)
                    ' Concatenating with an empty string turns a Nothing string into an empty one,
                    ' so these text columns receive an empty string instead of NULL.
                    aggiungi_parametro(cmd, "@modalitapag", OleDbType.VarChar, obj.modalita_pagamento & "")
                    aggiungi_parametro(cmd, "@fkrisorsa", OleDbType.Integer, obj.fkrisorsa)
                    aggiungi_parametro(cmd, "@commento", OleDbType.VarChar, obj.annotazione & "")
                    aggiungi_parametro(cmd, "@fksogg", OleDbType.Integer, obj.fk_soggetto)
                    aggiungi_parametro(cmd, "@fkbanca", OleDbType.Integer, obj.fkbanca)
                    aggiungi_parametro(cmd, "@fk_tipopag", OleDbType.Integer, obj.fk_idtipopagamento)
                    If Not IsNothing(objTr) Then cmd.Transaction = objTr
                    Dim num As Integer = cmd.ExecuteNonQuery()
                    cmd = Nothing
                    If num = 1 Then
                        ins_pagamentib = True
                    End If
                Else
                    msg_Errore_connesione_database()
                End If
            End If
        Catch ex As Exception
            ins_pagamentib = False
            MsgBox(ex.Message & " - inserimento_record_tabella_righePagamento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return ins_pagamentib
    End Function

    ''' <summary>
    ''' Rewrites every editable field of the payment row picked by id_riepilogo and anno, leaving
    ''' the key and fk_testata untouched. It returns True only when exactly one row matched, so a
    ''' pair that no longer exists yields False with no message.
    ''' </summary>
    Public Function aggiornamento_record_tabella_righePagamento(obj As model_pagamenti) As Boolean
        Dim aggpagamento As Boolean = False

        Try
            If objcn.State = ConnectionState.Open Then
                Dim str As String = ""
                str = "UPDATE riepilogo_scadenza_pagamento_documenti SET scadenza=@scadenza,dtinc=@dtinc,entrate=@entrate,uscite=@uscite,saldata=@saldata,modalitapag=@modalitapag,fkrisorsa=@fkrisorsa,commento=@commento,fksogg=@fksogg,fkbanca=@fkbanca,fk_tipopag=@fk_tipopag WHERE id_riepilogo=@id_riepilogo AND anno=@anno"
                Dim cmd As New OleDbCommand(str, objcn)
                ' Parameter order follows the SQL text: the SET columns first and the two WHERE
                ' keys last, because OleDb binds by position. Moving the keys to the front would
                ' shift every value into the wrong column.
                aggiungi_parametro(cmd, "@scadenza", OleDbType.Date, obj.scadenza)
                ' As in the insert, an invalid or missing collection date writes NULL, so an
                ' update can also clear a date recorded earlier.
                If IsDate(obj.data_incasso) Then
                    aggiungi_parametro(cmd, "@dtinc", OleDbType.Date, obj.data_incasso)
                Else
                    cmd.Parameters.AddWithValue("@dtinc", DBNull.Value)
                End If
                aggiungi_parametro(cmd, "@entrate", OleDbType.Double, obj.entrate)
                aggiungi_parametro(cmd, "@uscite", OleDbType.Double, obj.uscite)
                aggiungi_parametro(cmd, "@saldata", OleDbType.Boolean, obj.saldata)
                aggiungi_parametro(cmd, "@modalitapag", OleDbType.VarChar, obj.modalita_pagamento & "")
                aggiungi_parametro(cmd, "@fkrisorsa", OleDbType.Integer, obj.fkrisorsa)
                aggiungi_parametro(cmd, "@commento", OleDbType.VarChar, obj.annotazione & "")
                aggiungi_parametro(cmd, "@fksogg", OleDbType.Integer, obj.fk_soggetto)
                aggiungi_parametro(cmd, "@fkbanca", OleDbType.Integer, obj.fkbanca)
                aggiungi_parametro(cmd, "@fk_tipopag", OleDbType.Integer, obj.fk_idtipopagamento)
                aggiungi_parametro(cmd, "@id_riepilogo", OleDbType.Integer, obj.id_riepilogo_scadenza)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
                If Not IsNothing(objTr) Then cmd.Transaction = objTr
                Dim num As Integer = cmd.ExecuteNonQuery()
                cmd = Nothing
                If num = 1 Then
                    aggpagamento = True
                End If
            Else
                msg_Errore_connesione_database()
            End If

        Catch ex As Exception
            aggpagamento = False
            MsgBox(ex.Message & " - aggiornamento_record_tabella_righePagamento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return aggpagamento
    End Function

    ''' <summary>
    ''' Deletes a single payment row by id and year and reports True only when exactly one row was
    ''' removed; a row already gone gives False without a message.
    ''' </summary>
    Public Function elimina_record_tabella_righePagamento(obj As model_pagamenti) As Boolean
        Dim eliminapagamento As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim str As String = ""
                str = "DELETE FROM riepilogo_scadenza_pagamento_documenti  WHERE id_riepilogo=@id_riepilogo AND anno=@anno"
                Dim cmd_del As New OleDbCommand(str, objcn)
                aggiungi_parametro(cmd_del, "@id_riepilogo", OleDbType.Integer, obj.id_riepilogo_scadenza)
                aggiungi_parametro(cmd_del, "@anno", OleDbType.Integer, obj.anno)
                If Not IsNothing(objTr) Then cmd_del.Transaction = objTr
                Dim num As Integer = cmd_del.ExecuteNonQuery()
                cmd_del = Nothing
                If num = 1 Then
                    eliminapagamento = True
                End If
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            eliminapagamento = False
            MsgBox(ex.Message & " - elimina_record_tabella_righePagamento", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return eliminapagamento
    End Function

    ''' <summary>
    ''' The rows are not deleted here: every payment row of the header and year gets disattivapag
    ''' set to true and stays in the table. The header's id_testata supplies the fk_testata filter.
    ''' Success is reported whenever the command completes, even if the header had no payment rows,
    ''' unlike the single-row methods that require a count of one.
    ''' </summary>
    Public Function elimina_record_tabella_righePagamentoperTestata(obj As model_testata_documento) As Boolean
        Dim eliminapagamento As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                Dim str As String = ""
                str = "UPDATE riepilogo_scadenza_pagamento_documenti SET disattivapag=true WHERE fk_testata=@fk_testata AND anno=@anno"
                Dim cmd_del As New OleDbCommand(str, objcn)
                aggiungi_parametro(cmd_del, "@fk_testata", OleDbType.Integer, obj.id_testata)
                aggiungi_parametro(cmd_del, "@anno", OleDbType.Integer, obj.anno)
                If Not IsNothing(objTr) Then cmd_del.Transaction = objTr
                Dim num As Integer = cmd_del.ExecuteNonQuery()
                cmd_del = Nothing
                eliminapagamento = True
            Else
                msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            eliminapagamento = False
            MsgBox(ex.Message & " - elimina_record_tabella_righePagamentoperTestata", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return eliminapagamento
    End Function

#End Region

End Class
