' Looks up one warehouse movement by its load lot code and returns it as a filled
' tabella_movimenti_magazzino, or Nothing. The method opens its own OleDb connection from
' stringa_di_connesione and runs one parameterized SELECT. That query left-joins the movement
' table to its lookup tables (registers, containers, warehouses, lots, registry, articles, plots,
' packaging) to fetch descriptions and codes. Only the first returned row is copied into the new
' object. Errors are shown to the user in a message box and become a Nothing result instead of
' being rethrown.
Imports System.Data.OleDb
Partial Public Class manager_tabella_movimenti_magazzino

    ''' <summary>
    ''' Only obj.lotto_carico is used as input; every other property of obj is ignored. The result
    ''' is a new object, and obj itself is not modified.
    ''' </summary>
    Public Function dettagli_record_composizione(ByVal obj As tabella_movimenti_magazzino) As tabella_movimenti_magazzino
        ' The class-level query string is cleared and then overwritten, so any member that reads
        ' it afterwards sees this lookup's SQL.
        query = ""
        Dim ris As tabella_movimenti_magazzino = Nothing
        Dim cn As New OleDbConnection
        cn.ConnectionString = stringa_di_connesione
        ' The connection is opened outside the Try block, so a failure to connect reaches the
        ' caller as an exception rather than the message box below.
        cn.Open()
        Try
            ' Every column read later must match an alias or a column name in this list. Some
            ' tables are joined more than once under different aliases (anag1/anag2, art1/art2,
            ' f1/f2, mag1 to mag4, nomeclatore_sian and nm1), and each alias supplies only its own
            ' column. LEFT JOIN keeps the movement row even when a foreign key has no match, so
            ' that lookup's columns come back as DBNull.
            query = "SELECT magazzino.id_magazzino AS idmag,magazzino.fk_anagrafica AS fkanag,anag1.denominazione AS dnanag,anag2.codice AS cdanag,magazzino.fk_articolo AS fkart,art1.codice AS cdart,art2.descrizione AS dsart,um,magazzino.carico AS car,magazzino.scarico AS scar,prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,magazzino.anno AS an1,data,magazzino.fk_listino AS fklst,listino_vendite.descrizione_listino AS ds_lst,magazzino.annotazione AS ant,fk_catsian,fk_orsian,fk_orspecsian,ps,magazzino.ef AS ef1,magazzino.bio AS bio1,fk_cultivar,fk_registro,registro_movimenti.descrizione_registro AS ds_reg,fk_recipiente,rec1.codice AS cdrec,annata,data_operazione,fk_nomeclatore,nomeclatore_sian.descrizione_mov AS dsnom,fk_recdest,rec2.codice AS cdrecds,fk_magazzino,mag1.descrizione_magazzino AS dsmag,fk_magdest,mag2.descrizione_magazzino AS dsmagdest,id_operazione_precedente,nop,fkcommittente,denominazione_committente,ndoc,lotto_carico,fk_lotto_confezionato,L1.codice_lotto AS cdltconf ,fk_lotto_confezionamento_dest,L2.codice_lotto AS cdltconfds ,cultivar.descrizione_cultivar AS dscult ,nopsian,ctz,incvz,fktipodoc,tipi_documenti.descrizione_documento AS dstpdoc,mag3.idsian AS cdsn,nm1.codsian AS cdopsian,codice_committente,mag4.idsian AS cdsndst,ivato,pagato,fatturato,fkfd,f1.descrizione_fondo AS fd,f2.particella AS prt,molite,idltrec,idltrecdest,fkimballo,imballi.descrizione_imballo AS dsimb,pdne,collitot,poszn,targa,composizione,composizione_prima " & _
                    "FROM (((((((((((((((((((( magazzino  LEFT JOIN listino_vendite ON magazzino.fk_listino=listino_vendite.id_listino) LEFT JOIN registro_movimenti ON magazzino.fk_registro=registro_movimenti.id_registro) LEFT JOIN recipienti AS rec1 ON magazzino.fk_recipiente=rec1.idrecipiente) LEFT JOIN nomeclatore_sian ON magazzino.fk_nomeclatore=nomeclatore_sian.id_nomeclatore) LEFT JOIN recipienti AS rec2 ON magazzino.fk_recdest=rec2.idrecipiente) LEFT JOIN magazzini AS mag1 ON magazzino.fk_magazzino=mag1.id_magazzino) LEFT JOIN magazzini AS mag2 ON magazzino.fk_magdest=mag2.id_magazzino) LEFT JOIN lotti AS L1 ON magazzino.fk_lotto_confezionato=L1.idlotto) LEFT JOIN lotti AS L2 ON magazzino.fk_lotto_confezionamento_dest=L2.idlotto) LEFT JOIN cultivar  ON magazzino.fk_cultivar=cultivar.id_cultivar) LEFT JOIN tipi_documenti  ON magazzino.fktipodoc=tipi_documenti.id_tipodoc) LEFT JOIN magazzini AS mag3 ON magazzino.fk_magazzino=mag3.id_magazzino) LEFT JOIN nomeclatore_sian AS nm1 ON magazzino.fk_nomeclatore=nm1.id_nomeclatore) LEFT JOIN anagrafica AS anag1 ON magazzino.fk_anagrafica=anag1.id_anagrafica) LEFT JOIN anagrafica AS anag2 ON magazzino.fk_anagrafica=anag2.id_anagrafica) LEFT JOIN articoli AS art2 ON magazzino.fk_articolo=art2.id_prodotto) LEFT JOIN articoli AS art1 ON magazzino.fk_articolo=art1.id_prodotto) LEFT JOIN magazzini AS mag4 ON magazzino.fk_magdest=mag4.id_magazzino) LEFT JOIN fondi AS f1 ON magazzino.fkfd=f1.id_terreno) LEFT JOIN fondi AS f2 ON magazzino.fkfd=f2.id_terreno) LEFT JOIN imballi  ON magazzino.fkimballo=imballi.id_imballo " & _
                    "WHERE lotto_carico=@lotto_carico"
            Dim cmd As New OleDbCommand
            ' OleDb binds parameters by position, not by name, so if more markers are added,
            ' parameters must be added in the same order they appear in the SQL.
            function_dll.aggiungi_parametro(cmd, "@lotto_carico", OleDbType.VarChar, obj.lotto_carico)
            cmd.Connection = cn
            cmd.CommandText = query
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            ' Only the first row is read. There is no ORDER BY, so if several movements share the
            ' same lot code, which one is returned depends on the database's row order.
            If dr.HasRows Then
                dr.Read()
                Dim rec As New tabella_movimenti_magazzino
                With rec
                    ' CInt, CDbl, CBool and CDate throw on a DBNull value. A null in any of these
                    ' unguarded columns therefore lands in the Catch, and the whole lookup returns
                    ' Nothing. By contrast, ToString on a DBNull gives an empty string, which is
                    ' how unmatched joined descriptions arrive.
                    .id_magazzino = CInt(dr.Item("idmag"))
                    .fk_anagrafica = CInt(dr.Item("fkanag"))
                    .denominazione_anagrafica = dr.Item("dnanag").ToString
                    .codice_anagrafica = dr.Item("cdanag").ToString
                    .fk_articolo = CInt(dr.Item("fkart"))
                    .codice_articolo = dr.Item("cdart").ToString
                    .descrizione_articolo = dr.Item("dsart").ToString
                    .um = dr.Item("um").ToString
                    .carico = CDbl(dr.Item("car"))
                    .scarico = CDbl(dr.Item("scar"))
                    .prezzo_netto = CDbl(dr.Item("prezzo_netto"))
                    .iva = CDbl(dr.Item("iva"))
                    .causale_documento = dr.Item("causale_documento").ToString
                    .fk_testata_documento = CInt(dr.Item("fk_testata_documento"))
                    .fk_rigo_documento = CInt(dr.Item("fk_rigo_documento"))
                    .anno = CInt(dr.Item("an1"))
                    ' The document date is assigned as the raw column value, with no conversion.
                    .data_documento = dr.Item("data")
                    .fk_listino = CInt(dr.Item("fklst"))
                    .descrizione_listino = dr.Item("ds_lst").ToString
                    .annotazioni = dr.Item("ant").ToString
                    .fk_categoria_sian = CInt(dr.Item("fk_catsian"))
                    .fk_origine_sian = CInt(dr.Item("fk_orsian"))
                    .descrizione_origine_specifica_sian = dr.Item("fk_orspecsian").ToString
                    .prima_spremitura = CBool(dr.Item("ps"))
                    .estratto_freddo = CBool(dr.Item("ef1"))
                    .biologico = CBool(dr.Item("bio1"))
                    .fk_cultivar = CInt(dr.Item("fk_cultivar"))
                    .descrizione_cultivar = dr.Item("dscult").ToString
                    .fk_registro = CInt(dr.Item("fk_registro"))
                    .registro = dr.Item("ds_reg").ToString
                    .fk_recipiente = CInt(dr.Item("fk_recipiente"))
                    .descrizione_recipiente = dr.Item("cdrec").ToString
                    .annata = dr.Item("annata").ToString
                    ' data_operazione is converted with CDate, so a null operation date makes the
                    ' lookup fail.
                    .data_operazione = CDate(dr.Item("data_operazione"))
                    .fk_nomeclatore = CInt(dr.Item("fk_nomeclatore"))
                    .descrizione_nomeclatore = dr.Item("dsnom").ToString
                    .fk_rec_destinazione = CInt(dr.Item("fk_recdest"))
                    .descrizione_recipiente_destinazione = dr.Item("cdrecds").ToString
                    .fk_magazzino = CInt(dr.Item("fk_magazzino"))
                    .descrizione_magazzino = dr.Item("dsmag").ToString
                    .fk_idmagazzino_destinazione = CInt(dr.Item("fk_magdest"))
                    .descrizione_magazzino_destinazione = dr.Item("dsmagdest").ToString
                    .id_operazione_precedente = CInt(dr.Item("id_operazione_precedente"))
                    .numero_operazione = CInt(dr.Item("nop"))
                    .numero_operazioni_sian = CInt(dr.Item("nopsian"))
                    .fkcommittente = CInt(dr.Item("fkcommittente"))
                    .denominazione_committente = dr.Item("denominazione_committente").ToString
                    .numero_documento = dr.Item("ndoc").ToString
                    .lotto_carico = dr.Item("lotto_carico").ToString
                    .fk_lotto_confezionato = CInt(dr.Item("fk_lotto_confezionato"))
                    .codice_lotto = dr.Item("cdltconf").ToString
                    .fk_lotto_confezionamento_destinazione = CInt(dr.Item("fk_lotto_confezionamento_dest"))
                    .codice_lotto_dest = dr.Item("cdltconfds").ToString
                    .conto_terzi = CBool(dr.Item("ctz"))
                    .in_conversione = CBool(dr.Item("incvz"))
                    ' IsNumeric returns False for DBNull, so a missing document type becomes 0
                    ' instead of throwing. For example, a row with fktipodoc null yields
                    ' fk_tipodocumento = 0.
                    If IsNumeric(dr.Item("fktipodoc")) Then
                        .fk_tipodocumento = CInt(dr.Item("fktipodoc"))
                    Else
                        .fk_tipodocumento = 0
                    End If
                    .descrizione_tipodocumento = dr.Item("dstpdoc").ToString
                    ' cdsn is mag3.idsian, joined on the source warehouse. A missing warehouse, or
                    ' a non-numeric code, is stored as 0.
                    If IsNumeric(dr.Item("cdsn")) Then
                        .codice_magazzino_sian = CInt(dr.Item("cdsn"))
                    Else
                        .codice_magazzino_sian = 0
                    End If
                    ' The destination warehouse code comes from mag4, joined on fk_magdest, and is
                    ' kept as a string. When it is missing or non-numeric it becomes "0" through
                    ' CStr(0).
                    If IsNumeric(dr.Item("cdsndst")) Then
                        .codice_magazzino_dest = CStr(dr.Item("cdsndst"))
                    Else
                        .codice_magazzino_dest = CStr(0)
                    End If
                    .codice_sian = dr.Item("cdopsian").ToString
                    .codice_committente = dr.Item("codice_committente").ToString
                    .prezzo_ivato = CBool(dr.Item("ivato"))
                    .pagato = CBool(dr.Item("pagato"))
                    .fatturato = CBool(dr.Item("fatturato"))
                    ' If the plot key is null, fkfondo becomes 0, and the plot description and
                    ' parcel, both taken from the same key, come back as empty strings.
                    If IsNumeric(dr.Item("fkfd")) Then
                        .fkfondo = CInt(dr.Item("fkfd"))
                    Else
                        .fkfondo = 0
                    End If
                    .descrizione_fondo = dr.Item("fd").ToString
                    .particella = dr.Item("prt").ToString
                    .molite = CBool(dr.Item("molite"))
                    .idlottorec = dr.Item("idltrec").ToString
                    .idlottorecdest = dr.Item("idltrecdest").ToString
                    If IsNumeric(dr.Item("fkimballo")) Then
                        .fkimballo = CInt(dr.Item("fkimballo"))
                    Else
                        .fkimballo = 0
                    End If
                    .descrizione_imballo = dr.Item("dsimb").ToString
                    ' Pallets and total packages are stored as doubles and default to 0 when null
                    ' or non-numeric. For example, a pdne value of 2.5 gives pedane = 2.5, and a
                    ' null gives 0.
                    If IsNumeric(dr.Item("pdne")) Then
                        .pedane = CDbl(dr.Item("pdne"))
                    Else
                        .pedane = 0
                    End If
                    If IsNumeric(dr.Item("collitot")) Then
                        .colli_totali = CDbl(dr.Item("collitot"))
                    Else
                        .colli_totali = 0
                    End If
                    .posizione = dr.Item("poszn").ToString
                    .targa = dr.Item("targa").ToString
                    .composizione = dr.Item("composizione").ToString
                    .composizione_prima = dr.Item("composizione_prima").ToString
                End With
                ' ris is set only when a row was found. With no matching lot it stays Nothing, the
                ' same value the error path returns, so a caller cannot tell "not found" from
                ' "failed".
                ris = rec
                rec = Nothing
            End If
            ' The reader is closed before the connection, because an open reader keeps the
            ' connection busy. All of this cleanup runs only when no exception occurred.
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            ' The message box is shown from data-access code, so this method needs an interactive
            ' session. After the user dismisses it, the connection is released and the result is
            ' forced to Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            cn.Close()
            cn.Dispose()
            cn = Nothing
            ris = Nothing
        End Try
        ' Returns the populated record, or Nothing when no row matched or an error was caught.
        Return ris
    End Function

End Class
