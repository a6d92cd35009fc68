' Recomputes the running stock of each warehouse movement for one recipient over a date range, and
' flags whether that stock ever drops below zero. The single method reads the movements and their
' lookup descriptions in one Jet SQL query. It copies each row into a tabella_movimenti_magazzino
' record and walks the rows in date, operation number and id order. For the first row, and
' whenever the article or vintage differs from the previous row, the opening stock comes from
' giacenza_prima_recipiente over the same open connection; otherwise the previous row's closing
' stock is carried forward.
Imports System.Data.OleDb


Partial Public Class manager_tabella_movimenti_magazzino


    ''' <summary>
    ''' dal and al bound data_operazione inclusively, because BETWEEN includes both ends, and
    ''' idrecipiente limits the rows to that recipient; the computed balances stay in per-row
    ''' records and in the errore_giacenza flag.
    ''' </summary>
    Public Sub aggiorna_errori_recipienti(ByVal dal As Date, ByVal al As Date, ByVal idrecipiente As Integer)


        ' query is not declared in this method, so it is held outside it and still contains the
        ' last SQL built here after the call ends.
        query = ""
        ' The connection is opened before the Try and stays open for the whole loop, because it is
        ' passed to giacenza_prima_recipiente for every opening-stock lookup.
        Dim conn As New OleDbConnection
        conn.ConnectionString = stringa_di_connesione
        conn.Open()
        Dim cmd As OleDbCommand
        Dim adapter As OleDbDataAdapter
        Dim ds As DataTable

        Try

            ' Jet SQL needs each extra JOIN wrapped in parentheses, hence the sixteen brackets
            ' before magazzino, one closed after every join but the last. All joins are LEFT, so a
            ' movement with no matching lookup row still appears, with NULL in those columns.
            ' Pairs such as anag1/anag2, art1/art2 and f1/f2 join the same table on the same key,
            ' and each alias supplies a different column. The dates sit between # in
            ' month/day/year order, which is how Jet reads date literals.
            query = "SELECT " & _
                    "magazzino.id_magazzino AS idmag," & _
                    "magazzino.fk_anagrafica AS fkanag," & _
                    "anag1.denominazione AS dnanag," & _
                    "anag2.codice AS cdanag," & _
                    "magazzino.fk_articolo AS fkart," & _
                    "art1.codice AS cdart," & _
                    "art2.descrizione AS dsart," & _
                    "um," & _
                    "magazzino.carico AS car," & _
                    "magazzino.scarico AS scar," & _
                    "prezzo_netto," & _
                    "iva," & _
                    "causale_documento," & _
                    "fk_testata_documento," & _
                    "fk_rigo_documento," & _
                    "magazzino.anno AS an," & _
                    "data_operazione," & _
                    "magazzino.fk_listino AS fklst," & _
                    "listino_vendite.descrizione_listino AS ds_lst," & _
                    "magazzino.annotazione AS annt," & _
                    "annata," & _
                    "fk_nomeclatore," & _
                    "nomeclatore_sian.descrizione_mov AS dsnomc," & _
                    "nop," & _
                    "data," & _
                    "ndoc," & _
                    "rec1.codice AS cdrec," & _
                    "rec2.codice AS cdrecds," & _
                    "fk_recipiente," & _
                    "fk_lotto_confezionato," & _
                    "fk_registro," & _
                    "L1.codice_lotto AS cdltconf ," & _
                    "fk_lotto_confezionamento_dest," & _
                    "L2.codice_lotto AS cdltconfds ," & _
                    "cultivar.descrizione_cultivar AS dsclt," & _
                    "nopsian," & _
                    "fktipodoc," & _
                    "esportasian," & _
                    "tipi_documenti.descrizione_documento AS dstpdoc," & _
                    "id_operazione_precedente," & _
                    "mag2.descrizione_magazzino AS dsmagdst," & _
                    "denominazione_committente," & _
                    "ivato," & _
                    "pagato," & _
                    "fatturato," & _
                    "fkfd," & _
                    "f1.descrizione_fondo AS fd," & _
                    "f2.particella AS prt," & _
                    "molite," & _
                    "fkimballo," & _
                    "imballi.descrizione_imballo AS dsimb," & _
                    "collic," & _
                    "collis," & _
                    "pdne," & _
                    "collitot," & _
                    "poszn," & _
                    "targa," & _
                    "mag3.idsian AS cdmgsian " & _
                     "FROM (((((((((((((((( magazzino  " & _
                     "LEFT JOIN listino_vendite ON magazzino.fk_listino=listino_vendite.id_listino) " & _
                     "LEFT JOIN nomeclatore_sian ON magazzino.fk_nomeclatore=nomeclatore_sian.id_nomeclatore) " & _
                    "LEFT JOIN recipienti AS rec1 ON magazzino.fk_recipiente=rec1.idrecipiente) " & _
                    "LEFT JOIN recipienti AS rec2 ON magazzino.fk_recdest=rec2.idrecipiente) " & _
                    "LEFT JOIN lotti AS L1 ON magazzino.fk_lotto_confezionato=L1.idlotto) " & _
                    "LEFT JOIN lotti AS L2 ON magazzino.fk_lotto_confezionamento_dest=L2.idlotto) " & _
                    "LEFT JOIN cultivar  ON magazzino.fk_cultivar=cultivar.id_cultivar) " & _
                    "LEFT JOIN tipi_documenti  ON magazzino.fktipodoc=tipi_documenti.id_tipodoc) " & _
                    "LEFT JOIN magazzini AS mag2 ON magazzino.fk_magdest=mag2.id_magazzino) " & _
                    "LEFT JOIN anagrafica AS anag1 ON magazzino.fk_anagrafica=anag1.id_anagrafica) " & _
                    "LEFT JOIN anagrafica AS anag2 ON magazzino.fk_anagrafica=anag2.id_anagrafica) " & _
                    "LEFT JOIN articoli AS art2 ON magazzino.fk_articolo=art2.id_prodotto) " & _
                    "LEFT JOIN articoli AS art1 ON magazzino.fk_articolo=art1.id_prodotto) " & _
                    "LEFT JOIN fondi AS f1 ON magazzino.fkfd=f1.id_terreno) " & _
                    "LEFT JOIN fondi AS f2 ON magazzino.fkfd=f2.id_terreno) " & _
                    "LEFT JOIN imballi  ON magazzino.fkimballo=imballi.id_imballo) " & _
                    "LEFT JOIN magazzini AS mag3 ON magazzino.fk_magdest=mag3.id_magazzino " & _
                    "WHERE data_operazione BETWEEN  #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "#"


            cmd = New OleDbCommand
            cmd.Connection = conn


            ' The filter is on fk_recipiente, the movement's own recipient; movements that name
            ' this recipient only as destination (fk_recdest) are not selected.
            query += " AND fk_recipiente=" & idrecipiente


            ' The running balance below depends on this order, because a row may reuse the
            ' previous row's closing stock only when rows of one article and vintage follow each
            ' other in time.
            query += " ORDER BY data_operazione,nop,magazzino.id_magazzino"

            cmd.CommandText = query
            adapter = New OleDbDataAdapter(cmd)
            ds = New DataTable()
            ' Fill loads every matching row into memory before any balance is computed.
            adapter.Fill(ds)

            Dim lista As New List(Of tabella_movimenti_magazzino)
            configura_datatable()


            ' annata and id_articolo hold the previous row's vintage and article; they are
            ' compared only from the second row on, after the first row has set them.
            Dim annata As String = ""


            'GIACENZA_DOPO è LA VARIABILE CUMULATIVA CHE CONTERRA' LA GIACENZA CUMULATIVA
            Dim giacenza_dopo As Double

            Dim id_articolo As Integer
            ' errore_giacenza turns True at the first negative closing stock and is never reset,
            ' so it tells whether any row in the range went below zero.
            Dim errore_giacenza As Boolean = False
            ' An empty result skips the loop entirely and leaves errore_giacenza False.
            For i = 0 To ds.Rows.Count - 1

                Dim m As New tabella_movimenti_magazzino

                With m

                    ' Columns read without a check, such as idmag, fkanag, fkart, car and scar,
                    ' must hold values: a DBNull there cannot convert to a numeric property, and
                    ' the exception ends the whole method in the Catch.
                    .id_magazzino = ds(i)("idmag")
                    .fk_anagrafica = ds(i)("fkanag")
                    ' ToString turns the DBNull from an unmatched LEFT JOIN into an empty string,
                    ' so text fields get "" rather than null.
                    .denominazione_anagrafica = ds(i)("dnanag").ToString
                    .codice_anagrafica = ds(i)("cdanag").ToString
                    .fk_articolo = ds(i)("fkart")
                    .codice_articolo = ds(i)("cdart").ToString
                    .descrizione_articolo = ds(i)("dsart").ToString
                    .um = ds(i)("um").ToString
                    .carico = ds(i)("car")
                    .scarico = ds(i)("scar")
                    .prezzo_netto = ds(i)("prezzo_netto")
                    .iva = ds(i)("iva")
                    .causale_documento = ds(i)("causale_documento").ToString
                    .fk_testata_documento = ds(i)("fk_testata_documento")
                    .fk_rigo_documento = ds(i)("fk_rigo_documento")
                    .anno = ds(i)("an")
                    .data_documento = ds(i)("data")
                    .numero_documento = ds(i)("ndoc")
                    .data_operazione = ds(i)("data_operazione")
                    .fk_listino = ds(i)("fklst")
                    .descrizione_listino = ds(i)("ds_lst").ToString
                    .annotazioni = ds(i)("annt").ToString

                    ' IsNumeric is False for DBNull, so a movement without a packaged lot leaves
                    ' both lot fields as they were instead of failing the cast.
                    If IsNumeric(ds(i)("fk_lotto_confezionato")) = True Then
                        .fk_lotto_confezionato = ds(i)("fk_lotto_confezionato")
                        .codice_lotto = ds(i)("cdltconf").ToString
                    End If

                    .annata = ds(i)("annata").ToString
                    .fk_nomeclatore = ds(i)("fk_nomeclatore")
                    .descrizione_nomeclatore = ds(i)("dsnomc").ToString
                    .numero_operazione = ds(i)("nop")
                    .numero_operazioni_sian = ds(i)("nopsian")
                    .descrizione_recipiente = ds(i)("cdrec").ToString
                    .descrizione_recipiente_destinazione = ds(i)("cdrecds").ToString

                    If IsNumeric(ds(i)("fk_lotto_confezionamento_dest")) = True Then
                        .fk_lotto_confezionamento_destinazione = ds(i)("fk_lotto_confezionamento_dest")
                        .codice_lotto_dest = ds(i)("cdltconfds").ToString

                    End If

                    .descrizione_cultivar = ds(i)("dsclt").ToString

                    ' Unlike the lot fields, a missing document type, fund or packaging id is
                    ' stored as 0.
                    If IsNumeric(ds(i)("fktipodoc")) = True Then
                        .fk_tipodocumento = ds(i)("fktipodoc")
                    Else
                        .fk_tipodocumento = 0
                    End If

                    .descrizione_tipodocumento = ds(i)("dstpdoc").ToString
                    .esportasian = ds(i)("esportasian")

                    .id_operazione_precedente = ds(i)("id_operazione_precedente")
                    .descrizione_magazzino_destinazione = ds(i)("dsmagdst").ToString

                    .denominazione_committente = ds(i)("denominazione_committente").ToString

                    .prezzo_ivato = ds(i)("ivato")
                    .pagato = ds(i)("pagato")
                    .fatturato = ds(i)("fatturato")

                    If IsNumeric(ds(i)("fkfd")) = True Then
                        .fkfondo = ds(i)("fkfd")
                    Else
                        .fkfondo = 0
                    End If


                    .descrizione_fondo = ds(i)("fd").ToString
                    .particella = ds(i)("prt").ToString
                    .molite = ds(i)("molite")


                    If IsNumeric(ds(i)("fkimballo")) = True Then
                        .fkimballo = ds(i)("fkimballo")
                    Else
                        .fkimballo = 0
                    End If


                    .descrizione_imballo = ds(i)("dsimb").ToString

                    ' Carton counts, pallets and total cartons follow the same rule: anything
                    ' non-numeric, null included, counts as 0.
                    If IsNumeric(ds(i)("collic")) = True Then
                        .colli_carico = ds(i)("collic")
                    Else

                        .colli_carico = 0
                    End If

                    If IsNumeric(ds(i)("collis")) = True Then
                        .colli_scarico = ds(i)("collis")
                    Else

                        .colli_scarico = 0
                    End If

                    If IsNumeric(ds(i)("pdne")) = True Then
                        .pedane = ds(i)("pdne")
                    Else
                        .pedane = 0
                    End If

                    If IsNumeric(ds(i)("collitot")) = True Then
                        .colli_totali = ds(i)("collitot")
                    Else
                        .colli_totali = 0
                    End If


                    .posizione = ds(i)("poszn").ToString
                    .targa = ds(i)("targa").ToString


                    .codice_magazzino_dest = ds(i)("cdmgsian").ToString

                    ' PER IL PRIMO RECORD CALCOLO LA GIACENZA PRIMA CONSIDERANDO
                    ' IL CONFEZIONATO,IL REGISTRO E GLI ARTICOLI UGUALI
                    If i = 0 Then

                        ' x carries only the keys passed to the lookup: recipient, packaged lot
                        ' when present, register, article, vintage, and this movement's date and
                        ' operation number.
                        Dim x As New tabella_movimenti_magazzino

                        With x

                            .fk_recipiente = ds(i)("fk_recipiente")

                            If IsNumeric(ds(i)("fk_lotto_confezionato")) = True Then .fk_lotto_confezionato = ds(i)("fk_lotto_confezionato")

                            .fk_registro = ds(i)("fk_registro")

                            .fk_articolo = ds(i)("fkart")
                            .annata = ds(i)("annata").ToString
                            .data_operazione = ds(i)("data_operazione")
                            .numero_operazione = ds(i)("nop")

                        End With


                        ' The value returned by the lookup becomes this row's stock before the
                        ' movement, and the closing stock is derived from it below.
                        m.giacenza_prima = giacenza_prima_recipiente(conn, x)

                        'CALCOLO LA GIACENZA DOPO
                        m.giacenza_dopo = m.giacenza_prima
                        ' Example: an opening stock of 100 with carico 30 closes at 130, and with
                        ' scarico 40 it closes at 60; a row where neither is above zero closes at
                        ' its opening value.
                        If m.carico > 0 Then
                            m.giacenza_dopo = m.giacenza_prima + m.carico

                        End If

                        If m.scarico > 0 Then
                            m.giacenza_dopo = m.giacenza_prima - m.scarico
                        End If

                        ' The closing value is kept in the method-level giacenza_dopo so that the
                        ' next row of the same article and vintage can start from it.
                        giacenza_dopo = m.giacenza_dopo


                        ' Only a strictly negative result sets the flag; a stock of exactly zero
                        ' is accepted.
                        If m.giacenza_dopo < 0 Then
                            errore_giacenza = True

                        End If

                    Else

                        ' PER IL SECONDO RECORD CALCOLO LA GIACENZA PRIMA SE UGUALI
                        ' VARIABILI SICCOME E' UN PROGRAMMA GESTIONALE IL GESTIONALE
                        ' E' ORDINATO PER DATA OPERAZIONE , NOP E ID_MAGAZZINO
                        ' QUINDI SE L'ARTICOLO E L'ANNATA SONO QUELLI DEL PRECEDENTE
                        ' LA LA GIACENZA PRIMA E' QUELLA CALCOLATA PRECEDENTEMENTE

                        If id_articolo = ds(i)("fkart") And annata = ds(i)("annata").ToString Then
                            'he seconde volte in poi la giacenza prima è uguale perchè è ordinato per data
                            'e calcolato il totale
                            m.giacenza_prima = giacenza_dopo

                            ' Carrying forward: if the previous row closed at 130 and this one has
                            ' scarico 50, it opens at 130 and closes at 80 with no further lookup.
                            m.giacenza_dopo = m.giacenza_prima
                            If m.carico > 0 Then
                                m.giacenza_dopo = m.giacenza_prima + m.carico

                            End If

                            If m.scarico > 0 Then
                                m.giacenza_dopo = m.giacenza_prima - m.scarico
                            End If

                            giacenza_dopo = m.giacenza_dopo

                            If m.giacenza_dopo < 0 Then
                                errore_giacenza = True

                            End If
                        Else

                            ' SE SONO DIVERSI CALCOLO LA GIACENZA PRIMA
                            ' QUI SIAMO AL PRIMO MOVIMENTO PER OGNI ARTICOLO


                            Dim x As New tabella_movimenti_magazzino

                            With x

                                .fk_recipiente = ds(i)("fk_recipiente")

                                If IsNumeric(ds(i)("fk_lotto_confezionato")) = True Then .fk_lotto_confezionato = ds(i)("fk_lotto_confezionato")

                                .fk_registro = ds(i)("fk_registro")

                                .fk_articolo = ds(i)("fkart")
                                .annata = ds(i)("annata").ToString
                                .data_operazione = ds(i)("data_operazione")
                                .numero_operazione = ds(i)("nop")

                            End With


                            ' The article or vintage differs from the previous row, so the carried
                            ' balance belongs to other stock and a fresh lookup is made with this
                            ' row's keys. An article whose rows resume after another article's
                            ' rows is therefore looked up again rather than continued.
                            m.giacenza_prima = giacenza_prima_recipiente(conn, x)

                            'CALCOLO LA GIACENZA DOPO
                            m.giacenza_dopo = m.giacenza_prima
                            If m.carico > 0 Then
                                m.giacenza_dopo = m.giacenza_prima + m.carico

                            End If

                            If m.scarico > 0 Then
                                m.giacenza_dopo = m.giacenza_prima - m.scarico
                            End If

                            giacenza_dopo = m.giacenza_dopo


                            If m.giacenza_dopo < 0 Then
                                errore_giacenza = True

                            End If


                        End If

                    End If


                    ' VALORIZZO  LE VARIABILI LOCALI
                    ' PER IL PROSSIMO GIRO
                    id_articolo = ds(i)("fkart")
                    ' annata is compared as text, so a null vintage reads as an empty string, and
                    ' two consecutive null vintages count as the same vintage.
                    annata = ds(i)("annata").ToString

                End With

            Next

            If errore_giacenza = True Then


            Else

            End If

            ' The command is released before the connection it runs on is closed.
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            ' The normal close above was skipped, so the connection is closed here, and the error
            ' is shown, so a check that did not complete does not pass for one that did.
            conn.Close()
            conn.Dispose()
            conn = Nothing
            ' The exception text is shown in a critical message box and the method then returns
            ' normally, so the caller receives no exception.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")


        End Try


    End Sub


End Class
