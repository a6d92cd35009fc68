' Builds lists and balances of document headers from an OLE DB database, writing each SQL text
' into the class field query before running it. elenco_record_raggruppato reads headers in a date
' range, joined to document type and registry data, and narrows them with optional filters taken
' from a template object. For each row it calls totimpostaaliquotazero on the same open connection
' to add the zero-rate taxable total. totdovuto and totdovutocon both compute how much of a
' document total is still owed by subtracting settled installments; totdovuto opens and closes its
' own connection, while totdovutocon uses one the caller supplies and leaves it open.
Imports System.Data.OleDb
Partial Public Class manager_tabella_testata_documenti
    ''' <summary>
    ''' Returns Nothing, not an empty list, when no header matches, because the result is only
    ''' assigned inside the HasRows branch. It also returns Nothing after any error, once the
    ''' message box is shown. Callers must check for Nothing before iterating.
    ''' </summary>
    Public Function elenco_record_raggruppato(dal As Date, al As Date, obj As tabella_testata_documenti) As List(Of tabella_testata_documenti)
        Dim elencorecord_schedeoperative As List(Of tabella_testata_documenti)
        Dim connessione As New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        ' Open is outside the Try, so a connection failure reaches the caller instead of the
        ' message box.
        connessione.Open()
        Try
            ' Dates are written as Access-style #MM/dd/yyyy# literals using the invariant culture,
            ' so the machine's regional date order does not change the SQL text. Only the date
            ' part is used, and BETWEEN includes both ends of the range.
            query = "SELECT id_testata,fk_tipodocumento,tipi_documenti.descrizione_documento AS ds_tpdoc,fk_anagrafica,anagrafica.denominazione AS dn1,anagrafica.codice AS cd1,anagrafica.indirizzo AS ind1,anagrafica.cap AS cp1,anagrafica.citta AS cit1,anagrafica.prov AS pr1,anagrafica.partita_iva AS pi1,anagrafica.codice_fiscale AS cf1,data_documento,numero_documento,testata_documenti.lettera AS lt_doc,testata_documenti.totale_imponibile AS totimpnbl,totale_iva,totale_documento,totra_1,testata_documenti.anno AS tsanno,totale,testata_documenti.annotazione_doc AS anndc,ritpag FROM (testata_documenti  LEFT JOIN tipi_documenti ON testata_documenti.fk_tipodocumento=tipi_documenti.id_tipodoc) LEFT JOIN anagrafica ON testata_documenti.fk_anagrafica=anagrafica.id_anagrafica WHERE data_documento BETWEEN  #" + dal.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) + "# AND #" + al.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) + "#"
            Dim cmmand As New OleDbCommand
            'aggiungo i filtri eventuali
            With obj
                ' A zero or negative value in the template means no filter on that field. The same
                ' rule applies to fk_tipodoc below.
                If .fk_anagrafica > 0 Then
                    query = query + " AND fk_anagrafica=" & .fk_anagrafica
                End If

                ' When the template flag is True, only rows whose ritpag column is False are kept.
                ' When the flag is False, rows are not filtered on ritpag at all.
                If .ritenuta_pagata = True Then
                    query = query + " AND ritpag=False"
                End If
                If .fk_tipodoc > 0 Then
                    query = query + " AND fk_tipodocumento=" & .fk_tipodoc
                End If
                ' solo_attive and solo_passive are independent AND conditions. Setting both keeps
                ' only types flagged as both active and passive.
                If .solo_attive = True Then
                    query = query + " AND tipi_documenti.attv=true"
                End If
                If .solo_passive = True Then
                    query = query + " AND tipi_documenti.passv=true"
                End If
            End With
            ' Ordering by date and then number makes documents from the same day come out in
            ' numeric order.
            query = query + " ORDER BY data_documento,numero_documento"
            cmmand.Connection = connessione
            cmmand.CommandText = query
            Dim reader As OleDbDataReader = cmmand.ExecuteReader
            Dim tbcdi As tabella_testata_documenti
            If reader.HasRows = True Then
                elencorecord_schedeoperative = New List(Of tabella_testata_documenti)

                Do While reader.Read
                    tbcdi = New tabella_testata_documenti
                    With tbcdi
                        ' Key and date columns are assigned without null checks. Text columns
                        ' coming from the LEFT JOINs go through ToString, so a missing type or
                        ' registry row yields an empty string.
                        .id_testata = reader("id_testata")
                        .fk_tipodoc = reader("fk_tipodocumento")
                        .fk_anagrafica = reader("fk_anagrafica")
                        .descrizione_tipodoc = reader("ds_tpdoc").ToString
                        .denominazione = reader("dn1").ToString
                        .codice = reader("cd1").ToString
                        .indirizzo = reader("ind1").ToString
                        .cap = reader("cp1").ToString
                        .citta = reader("cit1").ToString
                        .prov = reader("pr1").ToString
                        .partita_iva = reader("pi1").ToString
                        .codice_fiscale = reader("cf1").ToString
                        .data_documento = reader("data_documento")
                        .numero_documento = reader("numero_documento")
                        .lettera = reader("lt_doc").ToString
                        ' Each amount falls back to 0 when the column is null or not numeric. For
                        ' document type 8 a positive amount is made negative and a negative one is
                        ' left unchanged. For example, 100 becomes -100, while -50 stays -50.
                        If IsNumeric(reader("totimpnbl")) = True Then
                            .totale_imponibile = reader("totimpnbl")
                            If .fk_tipodoc = 8 Then
                                If .totale_imponibile > 0 Then
                                    .totale_imponibile = .totale_imponibile * -1
                                End If
                            End If
                        Else
                            .totale_imponibile = 0
                        End If
                        If IsNumeric(reader("totale_iva")) = True Then
                            .totale_iva = reader("totale_iva")
                            If .fk_tipodoc = 8 Then
                                If .totale_iva > 0 Then
                                    .totale_iva = .totale_iva * -1
                                End If
                            End If
                        Else
                            .totale_iva = 0
                        End If
                        If IsNumeric(reader("totra_1")) = True Then
                            .totale_ritenuta_acconto = reader("totra_1")
                            If .fk_tipodoc = 8 Then
                                If .totale_ritenuta_acconto > 0 Then
                                    .totale_ritenuta_acconto = .totale_ritenuta_acconto * -1
                                End If
                            End If
                        Else
                            .totale_ritenuta_acconto = 0
                        End If

                        If IsNumeric(reader("totale_documento")) = True Then
                            .totale_documento = reader("totale_documento")
                            If .fk_tipodoc = 8 Then
                                If .totale_documento > 0 Then
                                    .totale_documento = .totale_documento * -1
                                End If
                            End If
                        Else
                            .totale_documento = 0
                        End If
                        If IsNumeric(reader("totale")) = True Then
                            .totale = reader("totale")
                            If .fk_tipodoc = 8 Then
                                If .totale > 0 Then
                                    .totale = .totale * -1
                                End If
                            End If
                        Else
                            .totale = 0
                        End If
                        .anno = reader("tsanno")
                        ' This runs while the reader is still open on the same connection, and it
                        ' overwrites the query field. That does not affect this loop, because the
                        ' header query was already copied into CommandText.
                        .totale_imposta_zero = totimpostaaliquotazero(.id_testata, .anno, connessione)
                        ' The zero-rate total is flipped for type 8 with the same positive-only
                        ' rule used for the other amounts.
                        If .fk_tipodoc = 8 Then
                            If .totale_imposta_zero > 0 Then
                                .totale_imposta_zero = .totale_imposta_zero * -1
                            End If
                        End If
                        .annotazione_documento = reader("anndc").ToString
                        .ritenuta_pagata = reader("ritpag")
                    End With
                    elencorecord_schedeoperative.Add(tbcdi)
                    ' Clearing the variable only drops the local reference. The object stays in
                    ' the list.
                    tbcdi = Nothing
                Loop
                elenco_record_raggruppato = elencorecord_schedeoperative
            End If

            reader.Close()
            reader = Nothing

            cmmand.Dispose()
            cmmand = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            ' The reader and command are not closed on this path. Only the connection is closed
            ' and disposed.
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_record_raggruppato = Nothing
        End Try
        Return elenco_record_raggruppato
    End Function
    ''' <summary>
    ''' Sums taxable amounts in the VAT summary for the given header id and year where the iva
    ''' column is the text '0'. The caller owns the connection, which must already be open, and this
    ''' function never closes it. When no row matches, SUM gives a null, and assigning that to a
    ''' Double throws. The Catch then returns 0, as it does for any other error.
    ''' </summary>
    Public Function totimpostaaliquotazero(idtestata As Integer, anno As Integer, connse As OleDbConnection) As Double
        totimpostaaliquotazero = 0
        Try
            query = "SELECT SUM(totale_imponibile) AS totimp " & _
                    " FROM riepilogo_iva_documenti " & _
                    " WHERE fk_testata=" & idtestata & _
                    " AND anno=" & anno & _
                    " AND iva='0'"
            Dim cmmand As New OleDbCommand
            cmmand.Connection = connse
            cmmand.CommandText = query
            totimpostaaliquotazero = cmmand.ExecuteScalar
            cmmand.Dispose()
            cmmand = Nothing
        Catch ex As Exception
            totimpostaaliquotazero = 0
        End Try
        Return totimpostaaliquotazero
    End Function
    ''' <summary>
    ''' Same calculation as totdovuto, but on a connection the caller owns and must have opened.
    ''' This function never closes that connection. On error it closes whichever readers were opened
    ''' and returns the full totdoc.
    ''' </summary>
    Private Function totdovutocon(idtipodoc As Integer, id As Integer, anno As Integer, totdoc As Double, cc As OleDbConnection) As Double
        totdovutocon = 0
        Dim reader As OleDbDataReader = Nothing
        Dim reader1 As OleDbDataReader = Nothing
        Try
            totdovutocon = 0
            ' Document type 6 always returns 0 owed, and no query is run for it.
            If idtipodoc <> 6 Then
                query = "SELECT scarico,carico " & _
                        " FROM tipi_documenti " & _
                        " WHERE id_tipodoc=@id_tipodoc"
                Dim scmmd As New OleDbCommand
                function_dll.aggiungi_parametro(scmmd, "@id_tipodoc", OleDbType.Integer, idtipodoc)
                scmmd.Connection = cc
                scmmd.CommandText = query
                reader = scmmd.ExecuteReader()
                If reader.HasRows = True Then
                    reader.Read()
                    ' The type row selects which column is summed. scarico sums entrate and carico
                    ' sums uscite, in both cases only over installments marked saldata. If both
                    ' flags are true, the carico query is assigned second, so it is the one that
                    ' runs.
                    If reader("scarico") = True Then
                        query = "SELECT fk_testata,anno,SUM(entrate) AS GIAC FROM riepilogo_scadenza_pagamento_documenti WHERE fk_testata=" & id & " AND anno=" & anno & " and saldata=true"
                        query = query + " GROUP BY fk_testata,anno"
                    End If
                    If reader("carico") = True Then
                        query = "SELECT fk_testata,anno,SUM(uscite) AS GIAC FROM riepilogo_scadenza_pagamento_documenti WHERE fk_testata=" & id & " AND anno=" & anno & " and saldata=true"
                        query = query + " GROUP BY fk_testata,anno"
                    End If

                    Dim cmmand As New OleDbCommand
                    cmmand.Connection = cc
                    cmmand.CommandText = query
                    reader1 = cmmand.ExecuteReader()
                    If reader1.HasRows = True Then
                        reader1.Read()
                        ' The owed amount is totdoc minus the settled sum. For example, a total of
                        ' 1000 with 400 settled gives 600. When nothing is settled, or no grouped
                        ' row exists, the whole totdoc is returned.
                        Dim imp As Double = reader1("GIAC")
                        If imp > 0 Or imp < 0 Then
                            totdovutocon = totdoc - imp
                        Else
                            totdovutocon = totdoc
                        End If
                    Else
                        totdovutocon = totdoc
                    End If
                    cmmand.Dispose()
                    cmmand = Nothing
                    reader1.Close()
                    reader1 = Nothing
                End If

                reader.Close()
                reader = Nothing

            Else
                totdovutocon = 0
            End If
        Catch ex As Exception
            If reader1 IsNot Nothing Then reader1.Close()
            If reader IsNot Nothing Then reader.Close()
            totdovutocon = totdoc
        End Try
        Return totdovutocon
    End Function

    ''' <summary>
    ''' Opens its own connection and closes it on every path, including the error path. For type 6
    ''' it returns 0. On any error it returns the full totdoc, so a failed lookup reports the
    ''' document as entirely unpaid.
    ''' </summary>
    Public Function totdovuto(idtipodoc As Integer, id As Integer, anno As Integer, totdoc As Double) As Double
        totdovuto = 0
        Dim cc As New OleDbConnection
        cc.ConnectionString = stringa_di_connesione
        cc.Open()
        Try
            totdovuto = 0
            If idtipodoc <> 6 Then
                query = "SELECT scarico,carico " & _
                        " FROM tipi_documenti " & _
                        " WHERE id_tipodoc=@id_tipodoc"
                Dim scmmd As New OleDbCommand
                function_dll.aggiungi_parametro(scmmd, "@id_tipodoc", OleDbType.Integer, idtipodoc)
                scmmd.Connection = cc
                scmmd.CommandText = query
                ' The first reader stays open while the second command runs on the same
                ' connection. It is closed only after the settled sum has been read.
                Dim reader As OleDbDataReader = scmmd.ExecuteReader()
                If reader.HasRows = True Then
                    reader.Read()
                    If reader("scarico") = True Then
                        query = "SELECT fk_testata,anno,SUM(entrate) AS GIAC FROM riepilogo_scadenza_pagamento_documenti WHERE fk_testata=" & id & " AND anno=" & anno & " and saldata=true"
                        query = query + " GROUP BY fk_testata,anno"
                    End If
                    ' Because this test follows the scarico test, a type flagged as both scarico
                    ' and carico sums uscite.
                    If reader("carico") = True Then
                        query = "SELECT fk_testata,anno,SUM(uscite) AS GIAC FROM riepilogo_scadenza_pagamento_documenti WHERE fk_testata=" & id & " AND anno=" & anno & " and saldata=true"
                        query = query + " GROUP BY fk_testata,anno"
                    End If

                    Dim cmmand As New OleDbCommand
                    cmmand.Connection = cc
                    cmmand.CommandText = query
                    Dim reader1 As OleDbDataReader = cmmand.ExecuteReader()
                    If reader1.HasRows = True Then
                        reader1.Read()
                        Dim imp As Double = reader1("GIAC")
                        ' The comparison checks only that the sum is nonzero. A sum of 0 leaves
                        ' the owed amount equal to totdoc, so both branches give the same number.
                        If imp > 0 Or imp < 0 Then
                            totdovuto = totdoc - imp
                        Else
                            totdovuto = totdoc
                        End If
                    Else
                        totdovuto = totdoc
                    End If
                    cmmand.Dispose()
                    cmmand = Nothing
                    reader1.Close()
                    reader1 = Nothing
                End If

                reader.Close()
                reader = Nothing
                ' The connection is closed here and in the type-6 branch, but it is not disposed
                ' on either path.
                cc.Close()
                cc = Nothing
            Else
                totdovuto = 0
                cc.Close()
                cc = Nothing
            End If
        Catch ex As Exception
            cc.Close()
            cc = Nothing
            totdovuto = totdoc
        End Try
        Return totdovuto
    End Function


End Class
