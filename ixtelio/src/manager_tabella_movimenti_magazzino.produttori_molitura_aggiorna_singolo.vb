' Reads and updates rows of the magazzino table through OleDb, with every method opening and
' closing its own connection from stringa_di_connesione. The listing function selects a molitura
' trace's producer movements, joins many lookup tables, and turns each row into a
' tabella_movimenti_magazzino whose description fields are built as multi-line display text. The
' update functions each rewrite one or two columns of a row keyed by both id_magazzino and anno,
' and report the outcome as a Boolean. Once the connection is open, errors are shown in a message
' box and turned into Nothing or False. The SQL text passes through the shared query field, which
' each method resets to empty at its start.
Imports System.Data.OleDb
Imports ixtelio.function_dll
Partial Public Class manager_tabella_movimenti_magazzino
#Region "scalar query"

#End Region


#Region "lista"
   
#End Region
    ''' <summary>
    ''' Returns only rows whose idtracciamol matches the caller's id_traccia_molitura, that have a
    ''' producer (fk_anagrafica &gt; 0), and that are flagged molite. If no row matches, the result
    ''' is an empty list; on any error inside the Try it is Nothing. The caller's
    ''' fkrecipiente_per_molitura also changes how carico is computed.
    ''' </summary>
    Public Function elenco_record_produttori_molitura(ByVal obj As tabella_movimenti_magazzino) As List(Of tabella_movimenti_magazzino)
        '*******************************************************************
        'funzione che ritorna la lista dei record della tabella movimenti dei produttori in base alla traccia di molitura
        '******************************************************************
        query = ""
        ' Stays Nothing unless the whole read loop completes, so a failure partway through never
        ' hands back a partial list.
        Dim elenco_movimenti As List(Of tabella_movimenti_magazzino) = Nothing
        Dim conn As New OleDbConnection
        Dim dataObj As tabella_movimenti_magazzino
        'apertura connessione
        conn.ConnectionString = Me.stringa_di_connesione
        ' Open is called before the Try, so a failure to connect reaches the caller as an
        ' exception instead of the message box.
        conn.Open()
        Try
            ' Jet/Access SQL needs each additional join wrapped in parentheses, hence the nested
            ' brackets after FROM. The joins are LEFT JOINs so a movement is still returned when a
            ' lookup row is missing; those lookup columns then arrive as DBNull, which is why they
            ' are read with ToString or IsNumeric below. The trace id is concatenated into the
            ' text as a number.
            query = "SELECT magazzino.id_magazzino AS idmag,magazzino.fk_anagrafica AS fkanag," & _
                       "anag1.denominazione AS dnanag,anag1.indirizzo AS indirizzo,anag1.citta AS cit,anag1.partita_iva AS piva,anag1.codice_fiscale AS cf,anag1.codice AS cdanag,magazzino.fk_articolo AS fkart," & _
                       "art1.codice AS cdart,art2.descrizione AS dsart,um,magazzino.carico AS car,magazzino.scarico AS scar," & _
                       "prezzo_netto,iva,causale_documento,fk_testata_documento,fk_rigo_documento,magazzino.anno AS an,data_operazione," & _
                       "magazzino.fk_listino AS fklst,listino_vendite.descrizione_listino AS ds_lst,magazzino.annotazione AS annt," & _
                       "annata,fk_nomeclatore,nomeclatore_sian.descrizione_mov AS dsnomc,nop,data,ndoc,rec1.codice AS cdrec,rec2.codice AS cdrecds,fk_recipiente," & _
                       "fk_lotto_confezionato,fk_registro,L1.codice_lotto AS cdltconf ,fk_lotto_confezionamento_dest" & _
                       ",L2.codice_lotto AS cdltconfds ,cultivar.descrizione_cultivar AS dsclt,nopsian,fktipodoc,esportasian,tipi_documenti.descrizione_documento AS dstpdoc," & _
                       "id_operazione_precedente,mag2.descrizione_magazzino AS dsmagdst,denominazione_committente,ivato,pagato,fatturato,fkfd,f1.descrizione_fondo AS fd,f2.particella AS prt," & _
                       "molite,fkimballo,imballi.descrizione_imballo AS dsimb,collic,collis,pdne,collitot,poszn,targa,mag3.idsian AS cdmgsian,qtamol,qtadamol,contatorebilancia,qtaolio,qtasansa,qtaacqua,fklinea,dataraccolta,magazzino.fk_articolo AS fka,datamol,linea_lavorazione.descrizione_linea AS dslinea,fkfondipendenti,fkrgfdpend,idop_causale,bilancia,contatorebilancia,qtavendita FROM ((((((((((((((((" & _
                       " magazzino  LEFT JOIN listino_vendite ON magazzino.fk_listino=listino_vendite.id_listino)" & _
                       " LEFT JOIN nomeclatore_sian ON magazzino.fk_nomeclatore=nomeclatore_sian.id_nomeclatore)" & _
                       " LEFT JOIN recipienti AS rec1 ON magazzino.fk_recipiente=rec1.idrecipiente)" & _
                       " LEFT JOIN recipienti AS rec2 ON magazzino.fk_recdest=rec2.idrecipiente)" & _
                       " LEFT JOIN lotti AS L1 ON magazzino.fk_lotto_confezionato=L1.idlotto)" & _
                       " LEFT JOIN lotti AS L2 ON magazzino.fk_lotto_confezionamento_dest=L2.idlotto)" & _
                       " LEFT JOIN cultivar  ON magazzino.fk_cultivar=cultivar.id_cultivar)" & _
                       " LEFT JOIN tipi_documenti  ON magazzino.fktipodoc=tipi_documenti.id_tipodoc)" & _
                       " LEFT JOIN magazzini AS mag2 ON magazzino.fk_magdest=mag2.id_magazzino)" & _
                       " LEFT JOIN anagrafica AS anag1 ON magazzino.fk_anagrafica=anag1.id_anagrafica)" & _
                       " LEFT JOIN articoli AS art2 ON magazzino.fk_articolo=art2.id_prodotto)" & _
                       " LEFT JOIN articoli AS art1 ON magazzino.fk_articolo=art1.id_prodotto)" & _
                       " LEFT JOIN fondi AS f1 ON magazzino.fkfd=f1.id_terreno)" & _
                       " LEFT JOIN fondi AS f2 ON magazzino.fkfd=f2.id_terreno)" & _
                       " LEFT JOIN imballi  ON magazzino.fkimballo=imballi.id_imballo)" & _
                       " LEFT JOIN magazzini AS mag3 ON magazzino.fk_magdest=mag3.id_magazzino)" & _
                       " LEFT JOIN linea_lavorazione ON magazzino.fklinea=linea_lavorazione.id_linea" & _
                       " WHERE idtracciamol=" & obj.id_traccia_molitura & " AND magazzino.fk_anagrafica >0 and molite=true"

            Dim cmd As New OleDbCommand
            cmd.Connection = conn

            ' Appended after the WHERE so that rows come back chronologically, with nop and then
            ' id_magazzino breaking ties between movements on the same date.
            query += " ORDER BY data_operazione,nop,magazzino.id_magazzino"

            cmd.CommandText = query
            Dim dr As OleDbDataReader = cmd.ExecuteReader()
            Dim lista_movimenti As New List(Of tabella_movimenti_magazzino)

            Dim last_lotto As String = ""
            While dr.Read = True

                ' A fresh object for each row, so every list entry is independent of the others.
                dataObj = New tabella_movimenti_magazzino

                With dataObj

                    ' idmag, an and data_operazione are converted without checks. A DBNull in any
                    ' of them makes the conversion throw, and the catch then returns Nothing for
                    ' the whole list.
                    .id_magazzino = CInt(dr("idmag"))
                    If IsNumeric(dr("fkanag")) Then
                        .fk_anagrafica = CInt(dr("fkanag"))
                    Else
                        .fk_anagrafica = 0
                    End If

                    ' Builds a multi-line producer label. For example, code C1 with name N,
                    ' address A, city T and VAT number V gives "Codice: C1", N, "A-T" and "P.Iva:
                    ' V" on separate lines. When the code is empty, the label starts directly with
                    ' the name.
                    If .fk_anagrafica > 0 Then
                        .codice_anagrafica = dr("cdanag").ToString
                        If dr("cdanag").ToString <> "" Then
                            .denominazione_anagrafica = "Codice: " & dr("cdanag").ToString
                            .denominazione_anagrafica += vbNewLine & dr("dnanag").ToString
                        Else
                            .denominazione_anagrafica = dr("dnanag").ToString
                        End If
                    End If

                    If .fk_anagrafica > 0 Then
                        ' Added for every producer, even when both parts are empty, in which case
                        ' the line is just "-".
                        .denominazione_anagrafica += vbNewLine & dr("indirizzo").ToString & "-" & dr("cit").ToString
                    End If

                    If .fk_anagrafica > 0 Then
                        If dr("piva").ToString <> "" Then
                            .denominazione_anagrafica += vbNewLine & "P.Iva: " + dr("piva").ToString
                        End If
                    End If

                    If .fk_anagrafica > 0 Then
                        If dr("cf").ToString <> "" Then
                            .denominazione_anagrafica += vbNewLine & "C.Fisc.: " + dr("cf").ToString
                        End If
                    End If

                    If IsNumeric(dr("fkart")) Then
                        .fk_articolo = CInt(dr("fkart"))
                    Else
                        .fk_articolo = 0
                    End If

                    .codice_articolo = dr("cdart").ToString
                    .descrizione_articolo = dr("dsart").ToString
                    .um = dr("um").ToString
                    If IsNumeric(dr("car")) Then
                        .carico = CDbl(dr("car"))
                    Else
                        .carico = 0
                    End If
                    If IsNumeric(dr("qtavendita")) Then
                        .qtavendita = CDbl(dr("qtavendita"))
                    Else
                        .qtavendita = 0
                    End If
                    ' Stores the net load. For example, carico 500 with qtavendita 120 gives 380;
                    ' missing values count as 0.
                    .carico = .carico - .qtavendita

                    If IsNumeric(dr("qtaolio")) Then
                        .qta_olio = CDbl(dr("qtaolio"))
                    Else
                        .qta_olio = 0
                    End If

                    ' When the caller passes a molitura container id above 0 and this row has a
                    ' positive oil quantity, carico becomes that oil quantity and the net value
                    ' above is discarded. For example, qtaolio 75 gives carico 75, while qtaolio 0
                    ' keeps 380.
                    If obj.fkrecipiente_per_molitura > 0 Then

                        If .qta_olio > 0 Then
                            .carico = .qta_olio
                        End If

                    End If

                    If IsNumeric(dr("scar")) Then
                        .scarico = CDbl(dr("scar"))
                    Else
                        .scarico = 0
                    End If

                    .anno = CInt(dr("an"))


                    .data_documento = dr("data")
                    .numero_documento = dr("ndoc").ToString


                    .data_operazione = CDate(dr("data_operazione"))

                    .annotazioni = dr("annt").ToString
                    .annata = dr("annata").ToString

                    If IsNumeric(dr("fk_nomeclatore")) Then
                        .fk_nomeclatore = CInt(dr("fk_nomeclatore"))
                    Else
                        .fk_nomeclatore = 0
                    End If
                    .descrizione_nomeclatore = dr("dsnomc").ToString
                    ' descrizione_nomeclatore collects extra lines. For example, with nomenclature
                    ' text D, idop_causale 7, scale B and counter 42 it becomes D, "Progressivo N.
                    ' 7", "Bilancia: B Progressivo N. 42" and "Prodotto già molito", each on its
                    ' own line.
                    If IsNumeric(dr("idop_causale")) Then
                        .cod_operazione_causale = CInt(dr("idop_causale"))
                        .descrizione_nomeclatore += vbNewLine & "Progressivo N. " & dr("idop_causale")

                    Else
                        .cod_operazione_causale = 0
                    End If

                    ' An empty or null scale stores "" in bilancia. The scale line is added to the
                    ' description only when the counter is numeric as well.
                    If dr("bilancia").ToString <> "" Then
                        .bilancia = dr("bilancia").ToString
                        If IsNumeric(dr("contatorebilancia")) Then
                            .descrizione_nomeclatore += vbNewLine & "Bilancia: " & dr("bilancia") & " Progressivo N. " & dr("contatorebilancia")
                        End If
                    Else
                        .bilancia = ""

                    End If


                    ' The WHERE clause already requires molite=true, so every returned row
                    ' receives this line.
                    If dr("molite") = True Then
                        .descrizione_nomeclatore += vbNewLine & "Prodotto già molito"
                    End If

                    If IsNumeric(dr("nop")) Then
                        .numero_operazione = CInt(dr("nop"))
                    Else
                        .numero_operazione = 0
                    End If

                    If IsNumeric(dr("nopsian")) Then
                        .numero_operazioni_sian = CInt(dr("nopsian"))
                    Else
                        .numero_operazioni_sian = 0
                    End If

                    .descrizione_recipiente = dr("cdrec").ToString
                    .descrizione_recipiente_destinazione = dr("cdrecds").ToString

                    ' There is no Else branch, so a non-numeric value leaves this property at
                    ' whatever the new object holds by default.
                    If IsNumeric(dr("fk_lotto_confezionamento_dest")) Then
                        .fk_lotto_confezionamento_destinazione = CInt(dr("fk_lotto_confezionamento_dest"))
                    End If
                    .codice_lotto_dest = dr("cdltconfds").ToString

                    .descrizione_cultivar = dr("dsclt").ToString


                    If IsNumeric(dr("fktipodoc")) Then
                        .fk_tipodocumento = CInt(dr("fktipodoc"))
                    Else
                        .fk_tipodocumento = 0

                    End If

                    .descrizione_tipodocumento = dr("dstpdoc").ToString

                    ' CBool has no null check here (or at molite below), so a DBNull in either
                    ' column throws and the list comes back as Nothing.
                    .esportasian = CBool(dr("esportasian"))

                    If IsNumeric(dr("id_operazione_precedente")) Then
                        .id_operazione_precedente = CInt(dr("id_operazione_precedente"))
                    Else
                        .id_operazione_precedente = 0
                    End If

                    If IsNumeric(dr("fkfd")) Then
                        .fkfondo = CInt(dr("fkfd"))
                    Else
                        .fkfondo = 0
                    End If

                    .descrizione_fondo = dr("fd").ToString
                    .particella = dr("prt").ToString
                    .molite = CBool(dr("molite"))

                    .codice_magazzino_dest = dr("cdmgsian").ToString

                    If IsNumeric(dr("qtamol")) Then
                        .qta_molita = CDbl(dr("qtamol"))
                    Else
                        .qta_molita = 0
                    End If

                    If IsNumeric(dr("qtadamol")) Then
                        .qta_da_molire = CDbl(dr("qtadamol"))
                    Else
                        .qta_da_molire = 0
                    End If

                    ' Reads the same contatorebilancia column that fed the description text above,
                    ' this time as a number, with 0 when it is missing.
                    If IsNumeric(dr("contatorebilancia")) Then
                        .numero_bilancia = CInt(dr("contatorebilancia"))
                    Else
                        .numero_bilancia = 0
                    End If

                    If IsNumeric(dr("qtasansa")) Then
                        .qta_sansa = CDbl(dr("qtasansa"))
                    Else
                        .qta_sansa = 0
                    End If

                    If IsNumeric(dr("qtaacqua")) Then
                        .qta_acqua = CDbl(dr("qtaacqua"))
                    Else
                        .qta_acqua = 0
                    End If

                    If IsNumeric(dr("fklinea")) Then
                        .fk_linea_lavorazione = CInt(dr("fklinea"))
                    Else
                        .fk_linea_lavorazione = 0
                    End If

                    .data_raccolta = dr("dataraccolta")

                    ' fka is an alias of the same magazzino.fk_articolo column as fkart, so this
                    ' assigns the same value that was set earlier.
                    If IsNumeric(dr("fka")) Then
                        .fk_articolo = CInt(dr("fka"))
                    Else
                        .fk_articolo = 0
                    End If
                    Dim fkart As Integer

                    If IsNumeric(dr("fkart")) Then
                        fkart = CInt(dr("fkart"))
                    Else
                        fkart = 0
                    End If

                    last_lotto = dr("annata").ToString

                    ' A non-date value (including DBNull) leaves data_molitura as Nothing instead
                    ' of throwing.
                    If IsDate(dr("datamol")) Then
                        .data_molitura = dr("datamol")
                    Else
                        .data_molitura = Nothing

                    End If


                    .descrizione_linea = dr("dslinea").ToString

                End With
                lista_movimenti.Add(dataObj)
                dataObj = Nothing

            End While

            ' Reached only after every row has been read without error.
            elenco_movimenti = lista_movimenti
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception

            conn.Close()
            conn.Dispose()
            conn = Nothing
            ' The error is reported to the user, not rethrown, so callers must check for Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_movimenti = Nothing
        End Try

        Return elenco_movimenti
    End Function


#Region "aggiorna"

    ''' <summary>
    ''' Writes prezzo_netto and ivato (taken from prezzo_ivato) for every item in one transaction,
    ''' so either all rows change or none do. Each row is located by id_magazzino together with
    ''' anno. An empty list commits an empty transaction and returns True.
    ''' </summary>
    Public Function aggiorna_prezzo_a_movimenti(ByVal obj As List(Of tabella_movimenti_magazzino)) As Boolean
        query = ""
        Dim operazione_riuscita As Boolean = False
        Dim conn As New OleDbConnection
        Dim trans As OleDbTransaction = Nothing
        'apertura connessione
        conn.ConnectionString = Me.stringa_di_connesione
        conn.Open()
        Try

            ' All the UPDATEs below run inside this one transaction on the shared connection.
            trans = conn.BeginTransaction(IsolationLevel.ReadUncommitted)
            For i As Integer = 0 To obj.Count - 1

                Dim cmd As New OleDbCommand

                cmd.Connection = conn

                ' OleDb binds parameters by position, not by name, so the aggiungi_parametro calls
                ' must follow the order of the placeholders in this statement.
                query = "UPDATE magazzino SET prezzo_netto=@prezzo_netto,ivato=@ivato WHERE id_magazzino=@id_magazzino AND anno=@anno"

                With obj
                    aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, obj(i).prezzo_netto)
                    aggiungi_parametro(cmd, "@ivato", OleDbType.Boolean, obj(i).prezzo_ivato)
                    aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, obj(i).id_magazzino)
                    aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj(i).anno)
                End With

                cmd.CommandText = query
                ' OleDb requires every command on a connection with a pending transaction to be
                ' enlisted in it; without this line ExecuteNonQuery would throw.
                cmd.Transaction = trans
                cmd.ExecuteNonQuery()

                cmd.Dispose()
                cmd = Nothing
            Next

            ' Commit happens only after every item has been updated.
            trans.Commit()


            trans.Dispose()
            trans = Nothing

            conn.Close()
            conn.Dispose()
            conn = Nothing
            operazione_riuscita = True
        Catch ex As Exception
            ' Undoes the rows already updated in earlier loop iterations, so a failure on item i
            ' leaves items 0 to i-1 unchanged too.
            trans.Rollback()
            conn.Close()
            conn.Dispose()
            conn = Nothing
            operazione_riuscita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return operazione_riuscita
    End Function
    ''' <summary>
    ''' Updates only prezzo_netto and leaves ivato untouched, unlike the list version. It runs
    ''' without a transaction. The ExecuteNonQuery row count is ignored, so a key that matches no
    ''' row still returns True.
    ''' </summary>
    Public Function aggiorna_singolo_prezzo(ByVal obj As tabella_movimenti_magazzino) As Boolean
        query = ""
        Dim operazione_riuscita As Boolean = False
        Dim conn As New OleDbConnection
        'apertura connessione
        conn.ConnectionString = Me.stringa_di_connesione
        conn.Open()
        Try


            Dim cmd As New OleDbCommand

            cmd.Connection = conn

            ' Parameters are added below in the same order as these placeholders, because OleDb
            ' matches them by position.
            query = "UPDATE magazzino SET prezzo_netto=@prezzo_netto WHERE id_magazzino=@id_magazzino AND anno=@anno"

            With obj
                aggiungi_parametro(cmd, "@prezzo_netto", OleDbType.Double, obj.prezzo_netto)
                aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
            End With

            cmd.CommandText = query

            cmd.ExecuteNonQuery()

            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            operazione_riuscita = True
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            operazione_riuscita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return operazione_riuscita
    End Function
    ''' <summary>
    ''' Rewrites only the annata text of one row. As with the other single-field updates, it returns
    ''' True whether or not a row matched id_magazzino and anno.
    ''' </summary>
    Public Function aggiorna_singolo_annata(ByVal obj As tabella_movimenti_magazzino) As Boolean
        query = ""
        Dim operazione_riuscita As Boolean = False
        Dim conn As New OleDbConnection
        'apertura connessione
        conn.ConnectionString = Me.stringa_di_connesione
        conn.Open()
        Try


            Dim cmd As New OleDbCommand

            cmd.Connection = conn

            query = "UPDATE magazzino SET annata=@annata WHERE id_magazzino=@id_magazzino AND anno=@anno"

            With obj
                ' Appending "" turns a Nothing annata into an empty string, so the column receives
                ' text rather than a null.
                aggiungi_parametro(cmd, "@annata", OleDbType.VarChar, obj.annata & "")
                aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
            End With

            cmd.CommandText = query

            cmd.ExecuteNonQuery()

            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            operazione_riuscita = True
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            operazione_riuscita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return operazione_riuscita
    End Function
    ''' <summary>
    ''' Rewrites only the document number (ndoc) of one row identified by id_magazzino and anno.
    ''' </summary>
    Public Function aggiorna_singolo_numerodoc(ByVal obj As tabella_movimenti_magazzino) As Boolean
        query = ""
        Dim operazione_riuscita As Boolean = False
        Dim conn As New OleDbConnection
        'apertura connessione
        conn.ConnectionString = Me.stringa_di_connesione
        conn.Open()
        Try


            Dim cmd As New OleDbCommand

            cmd.Connection = conn

            query = "UPDATE magazzino SET ndoc=@ndoc WHERE id_magazzino=@id_magazzino AND anno=@anno"

            With obj
                ' Same Nothing-to-empty-string conversion as for annata, so ndoc is never written
                ' as null.
                aggiungi_parametro(cmd, "@ndoc", OleDbType.VarChar, obj.numero_documento & "")
                aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
            End With

            cmd.CommandText = query

            cmd.ExecuteNonQuery()

            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            operazione_riuscita = True
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            operazione_riuscita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return operazione_riuscita
    End Function
    ''' <summary>
    ''' Rewrites the document date of one row. A value that IsDate rejects clears the column to NULL
    ''' instead of failing.
    ''' </summary>
    Public Function aggiorna_singolo_datadoc(ByVal obj As tabella_movimenti_magazzino) As Boolean
        query = ""
        Dim operazione_riuscita As Boolean = False
        Dim conn As New OleDbConnection
        'apertura connessione
        conn.ConnectionString = Me.stringa_di_connesione
        conn.Open()
        Try


            Dim cmd As New OleDbCommand

            cmd.Connection = conn

            query = "UPDATE magazzino SET data=@data WHERE id_magazzino=@id_magazzino AND anno=@anno"

            With obj
                If IsDate(.data_documento) Then
                    aggiungi_parametro(cmd, "@data", OleDbType.Date, .data_documento)
                Else
                    ' The null is added first, in the same slot as the dated parameter, so the
                    ' positional order still matches @data, @id_magazzino, @anno.
                    cmd.Parameters.AddWithValue("@data", DBNull.Value)
                End If
                aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
            End With

            cmd.CommandText = query

            cmd.ExecuteNonQuery()

            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            operazione_riuscita = True
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            operazione_riuscita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return operazione_riuscita
    End Function
    ''' <summary>
    ''' Rewrites fktipodoc of one row. A fk_tipodocumento of 0 is stored as 0, not as NULL, so 0 is
    ''' what marks a missing document type.
    ''' </summary>
    Public Function aggiorna_singolo_tipodocumento(ByVal obj As tabella_movimenti_magazzino) As Boolean
        query = ""
        Dim operazione_riuscita As Boolean = False
        Dim conn As New OleDbConnection
        'apertura connessione
        conn.ConnectionString = Me.stringa_di_connesione
        conn.Open()
        Try


            Dim cmd As New OleDbCommand

            cmd.Connection = conn

            query = "UPDATE magazzino SET fktipodoc=@fktipodoc WHERE id_magazzino=@id_magazzino AND anno=@anno"

            With obj
                aggiungi_parametro(cmd, "@fktipodoc", OleDbType.Integer, obj.fk_tipodocumento)
                aggiungi_parametro(cmd, "@id_magazzino", OleDbType.Integer, obj.id_magazzino)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
            End With

            cmd.CommandText = query

            cmd.ExecuteNonQuery()

            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            operazione_riuscita = True
        Catch ex As Exception
            conn.Close()
            conn.Dispose()
            conn = Nothing
            operazione_riuscita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return operazione_riuscita
    End Function
#End Region

#Region "inserimento"

#End Region

#Region "cancella"

#End Region


End Class
