' Shows how a composition is made up from a string of entries separated by ";", each
' "lot-quantity" with the lot written as "id#year", plus an optional discharge quantity, both
' given to the constructor. On Load, each entry's movement record is fetched through
' dettagli_record_composizione over one shared OleDb connection, and a grid row is added with the
' counterparty, an operation and document label, the article and the quantity. Once every row is
' in, each row's percentage of the total is written to column 4. If the discharge quantity is
' above zero, the quantities are then rescaled to it using those percentages. The print button
' passes the filled grid and TextBox1's text to stampa_composizione.
Imports ixtelio
Imports System.Data.OleDb


Public Class view_lista_composizioni
    ''' <summary>
    ''' Raw composition string as passed to the constructor, for example "12#2023-30;15#2023-70"; it
    ''' is only parsed later, in the Load handler.
    ''' </summary>
    Dim strcomp As String
    ''' <summary>
    ''' Discharge quantity; a value above zero makes Load redistribute it over the rows by
    ''' percentage, while zero or less keeps the read quantities.
    ''' </summary>
    Dim qtasca As Double
    ''' <summary>
    ''' Both values are stored before InitializeComponent and read only when the form's Load event
    ''' runs, so they must be set through this constructor.
    ''' </summary>
    Sub New(ByVal comp As String, ByVal qtascarico As Double)

        strcomp = comp
        qtasca = qtascarico

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds one tabella_movimenti_magazzino from the magazzino row whose id and year are encoded
    ''' in lotto as "id#year", using the caller's already open connection, which it neither opens
    ''' nor closes. Returns Nothing when no row matches or when any step throws; in the second case
    ''' a message box is shown first.
    ''' </summary>
    Function dettagli_record_composizione(ByVal lotto As String, ByVal cn As OleDbConnection) As tabella_movimenti_magazzino
        Dim rettorna As tabella_movimenti_magazzino = Nothing
        Dim cmd_r As OleDbCommand = Nothing
        Dim oreader As OleDbDataReader = Nothing
        Try

            ' For example "12#2023" splits into "12" and "2023", giving nmag 12 and an 2023; text
            ' that is not numeric, or a missing "#", throws during these conversions and ends in
            ' the Catch.
            Dim vettore_aritcoli() As String = Split(lotto, "#")
            Dim nmag As Integer = vettore_aritcoli(0)
            Dim an As Integer = vettore_aritcoli(1)
            ' Every lookup table is LEFT JOINed, so the movement row is returned even when a
            ' referenced record is missing; those joined columns then come back as NULL. The same
            ' tables are joined twice under different aliases (mag1/mag3, anag1/anag2, art1/art2,
            ' f1/f2) to read different columns from them.
            Dim cmd_str As String = "SELECT magazzino.id_magazzino AS idmag" & _
                ",magazzino.fk_anagrafica AS fkanag,anag1.denominazione AS dnanag" & _
                ",anag1.indirizzo AS indirizzo,anag1.partita_iva AS piva,anag1.codice_fiscale AS cf" & _
                ",anag2.codice AS cdanag,magazzino.fk_articolo AS fkart" & _
                ",art1.codice AS cdart,art2.descrizione AS dsart,um,magazzino.carico AS car" & _
                ",magazzino.scarico AS scar,prezzo_netto,iva,causale_documento,fk_testata_documento" & _
                ",fk_rigo_documento,magazzino.anno AS an1,data,magazzino.fk_listino AS fklst,listino_vendite.descrizione_listino AS ds_lst,magazzino.annotazione AS ant,fk_catsian,fk_orsian" & _
                ",fk_orspecsian,ps,magazzino.ef AS ef1,magazzino.bio AS bio1,fk_cultivar," & _
                "fk_registro,registro_movimenti.descrizione_registro AS ds_reg,fk_recipiente,rec1.codice AS cdrec" & _
                ",annata,data_operazione,fk_nomeclatore,nomeclatore_sian.descrizione_mov AS dsnom,fk_recdest,rec2.codice AS cdrecds" & _
                ",fk_magazzino,mag1.descrizione_magazzino AS dsmag,fk_magdest,mag2.descrizione_magazzino AS dsmagdest" & _
                ",id_operazione_precedente,nop,fkcommittente,denominazione_committente" & _
                ",ndoc,lotto_carico,fk_lotto_confezionato" & _
                ",L1.codice_lotto AS cdltconf " & _
                ",fk_lotto_confezionamento_dest" & _
                ",L2.codice_lotto AS cdltconfds " & _
                ",cultivar.descrizione_cultivar AS dscult " & _
                ",nopsian,ctz,incvz,fktipodoc" & _
                ",tipi_documenti.descrizione_documento AS dstpdoc" & _
                ",mag3.idsian AS cdsn" & _
                ",nm1.codsian AS cdopsian" & _
                ",codice_committente" & _
                ",mag4.idsian AS cdsndst" & _
                ",ivato,pagato,fatturato,fkfd" & _
                ",f1.descrizione_fondo AS fd" & _
                ",f2.particella AS prt" & _
                ",molite,idltrec,idltrecdest" & _
                ",fkimballo,imballi.descrizione_imballo AS dsimb,pdne,collitot,poszn,targa" & _
                ",composizione,composizione_prima,idop_causale FROM (((((((((((((((((((( magazzino  LEFT JOIN listino_vendite ON magazzino.fk_listino=listino_vendite.id_listino)" & _
                " LEFT JOIN registro_movimenti ON magazzino.fk_registro=registro_movimenti.id_registro)" & _
                " LEFT JOIN recipienti AS rec1 ON magazzino.fk_recipiente=rec1.idrecipiente)" & _
                " LEFT JOIN nomeclatore_sian ON magazzino.fk_nomeclatore=nomeclatore_sian.id_nomeclatore)" & _
                " LEFT JOIN recipienti AS rec2 ON magazzino.fk_recdest=rec2.idrecipiente)" & _
                " LEFT JOIN magazzini AS mag1 ON magazzino.fk_magazzino=mag1.id_magazzino)" & _
                " LEFT JOIN magazzini AS mag2 ON magazzino.fk_magdest=mag2.id_magazzino)" & _
                " LEFT JOIN lotti AS L1 ON magazzino.fk_lotto_confezionato=L1.idlotto)" & _
                " LEFT JOIN lotti AS L2 ON magazzino.fk_lotto_confezionamento_dest=L2.idlotto)" & _
                " LEFT JOIN cultivar  ON magazzino.fk_cultivar=cultivar.id_cultivar)" & _
                " LEFT JOIN tipi_documenti  ON magazzino.fktipodoc=tipi_documenti.id_tipodoc)" & _
                " LEFT JOIN magazzini AS mag3 ON magazzino.fk_magazzino=mag3.id_magazzino)" & _
                " LEFT JOIN nomeclatore_sian AS nm1 ON magazzino.fk_nomeclatore=nm1.id_nomeclatore)" & _
                " LEFT JOIN anagrafica AS anag1 ON magazzino.fk_anagrafica=anag1.id_anagrafica)" & _
                " LEFT JOIN anagrafica AS anag2 ON magazzino.fk_anagrafica=anag2.id_anagrafica)" & _
                " LEFT JOIN articoli AS art2 ON magazzino.fk_articolo=art2.id_prodotto)" & _
                " LEFT JOIN articoli AS art1 ON magazzino.fk_articolo=art1.id_prodotto)" & _
                " LEFT JOIN magazzini AS mag4 ON magazzino.fk_magdest=mag4.id_magazzino)" & _
                " LEFT JOIN fondi AS f1 ON magazzino.fkfd=f1.id_terreno)" & _
                " LEFT JOIN fondi AS f2 ON magazzino.fkfd=f2.id_terreno)" & _
                " LEFT JOIN imballi  ON magazzino.fkimballo=imballi.id_imballo" & _
                " WHERE magazzino.id_magazzino=" & nmag & " AND magazzino.anno=" & an
            cmd_r = New OleDbCommand()
            cmd_r.Connection = cn
            cmd_r.CommandText = cmd_str

            oreader = cmd_r.ExecuteReader

            ' Only the first row is read; the WHERE clause filters on id and year, and any further
            ' rows are ignored.
            If oreader.HasRows Then

                oreader.Read()
                Dim tmp As New tabella_movimenti_magazzino
                With tmp
                    ' Columns copied without ToString or an IsNumeric test are assigned straight
                    ' into typed members, so a NULL in one of them makes the conversion throw; the
                    ' Catch then returns Nothing for the whole record.
                    .id_magazzino = oreader("idmag")
                    .fk_anagrafica = oreader("fkanag")
                    ' ToString turns a DBNull from an unmatched LEFT JOIN into an empty string,
                    ' which is what Load tests to detect a record with no counterparty.
                    .denominazione_anagrafica = oreader("dnanag").ToString
                    .codice_anagrafica = oreader("cdanag").ToString
                    .partita_iva = oreader("piva").ToString
                    .codice_fiscale = oreader("cf").ToString
                    .indirizzo = oreader("indirizzo").ToString
                    .fk_articolo = oreader("fkart")
                    .codice_articolo = oreader("cdart").ToString
                    .descrizione_articolo = oreader("dsart").ToString
                    .um = oreader("um").ToString
                    .carico = oreader("car")
                    .scarico = oreader("scar")
                    .prezzo_netto = oreader("prezzo_netto")
                    .iva = oreader("iva")
                    .causale_documento = oreader("causale_documento").ToString
                    .fk_testata_documento = oreader("fk_testata_documento")
                    .fk_rigo_documento = oreader("fk_rigo_documento")
                    .anno = oreader("an1")
                    .data_documento = oreader("data")
                    .fk_listino = oreader("fklst")
                    .descrizione_listino = oreader("ds_lst").ToString
                    .annotazioni = oreader("ant").ToString
                    .fk_categoria_sian = oreader("fk_catsian")
                    .fk_origine_sian = oreader("fk_orsian")
                    .descrizione_origine_specifica_sian = oreader("fk_orspecsian").ToString
                    .prima_spremitura = oreader("ps")
                    .estratto_freddo = oreader("ef1")
                    .biologico = oreader("bio1")

                    .fk_cultivar = oreader("fk_cultivar")
                    .descrizione_cultivar = oreader("dscult").ToString
                    .fk_registro = oreader("fk_registro")
                    .registro = oreader("ds_reg").ToString
                    .fk_recipiente = oreader("fk_recipiente")
                    .descrizione_recipiente = oreader("cdrec").ToString
                    .annata = oreader("annata").ToString
                    .data_operazione = oreader("data_operazione")
                    .fk_nomeclatore = oreader("fk_nomeclatore")
                    .descrizione_nomeclatore = oreader("dsnom").ToString
                    .fk_rec_destinazione = oreader("fk_recdest")
                    .descrizione_recipiente_destinazione = oreader("cdrecds").ToString
                    .fk_magazzino = oreader("fk_magazzino")
                    .descrizione_magazzino = oreader("dsmag").ToString
                    .fk_idmagazzino_destinazione = oreader("fk_magdest")
                    .descrizione_magazzino_destinazione = oreader("dsmagdest").ToString
                    .id_operazione_precedente = oreader("id_operazione_precedente")
                    .numero_operazione = oreader("nop")
                    .numero_operazioni_sian = oreader("nopsian")
                    .fkcommittente = oreader("fkcommittente")
                    .denominazione_committente = oreader("denominazione_committente").ToString

                    .numero_documento = oreader("ndoc").ToString
                    .lotto_carico = oreader("lotto_carico").ToString
                    .fk_lotto_confezionato = oreader("fk_lotto_confezionato")
                    .codice_lotto = oreader("cdltconf").ToString

                    .fk_lotto_confezionamento_destinazione = oreader("fk_lotto_confezionamento_dest")
                    .codice_lotto_dest = oreader("cdltconfds").ToString
                    .conto_terzi = oreader("ctz")
                    .in_conversione = oreader("incvz")
                    ' IsNumeric is False for DBNull, so a NULL document type becomes 0 here
                    ' instead of raising a conversion error; the blocks below use the same pattern
                    ' for the other optional numeric columns.
                    If IsNumeric(oreader("fktipodoc")) Then

                        .fk_tipodocumento = oreader("fktipodoc")

                    Else

                        .fk_tipodocumento = 0

                    End If
                    .descrizione_tipodocumento = oreader("dstpdoc").ToString
                    If IsNumeric(oreader("cdsn")) Then
                        .codice_magazzino_sian = oreader("cdsn")
                    Else
                        .codice_magazzino_sian = 0
                    End If
                    If IsNumeric(oreader("cdsndst")) Then
                        .codice_magazzino_dest = oreader("cdsndst")
                    Else
                        .codice_magazzino_dest = 0
                    End If
                    .codice_sian = oreader("cdopsian").ToString

                    .codice_committente = oreader("codice_committente").ToString()
                    .prezzo_ivato = oreader("ivato")
                    .pagato = oreader("pagato")
                    .fatturato = oreader("fatturato")
                    If IsNumeric(oreader("fkfd")) Then
                        .fkfondo = oreader("fkfd")
                    Else
                        .fkfondo = 0
                    End If
                    .descrizione_fondo = oreader("fd").ToString
                    .particella = oreader("prt").ToString
                    .molite = oreader("molite")
                    .idlottorec = oreader("idltrec").ToString
                    .idlottorecdest = oreader("idltrecdest").ToString
                    If IsNumeric(oreader("fkimballo")) Then
                        .fkimballo = oreader("fkimballo")
                    Else
                        .fkimballo = 0
                    End If
                    .descrizione_imballo = oreader("dsimb").ToString
                    If IsNumeric(oreader("pdne")) Then
                        .pedane = oreader("pdne")
                    Else
                        .pedane = 0
                    End If
                    If IsNumeric(oreader("collitot")) Then
                        .colli_totali = oreader("collitot")
                    Else
                        .colli_totali = 0
                    End If
                    .posizione = oreader("poszn").ToString
                    .targa = oreader("targa").ToString
                    .composizione = oreader("composizione").ToString
                    .composizione_prima = oreader("composizione_prima").ToString
                    ' cod_operazione_causale is the operation number Load shows after "Op.N°".
                    If IsNumeric(oreader("idop_causale")) Then

                        .cod_operazione_causale = oreader("idop_causale")
                    Else
                        .cod_operazione_causale = 0
                    End If


                End With
                ' The record is handed back only after every field has been filled, so a failure
                ' part way through never returns a half-filled object.
                rettorna = tmp
                tmp = Nothing
            End If
            ' Reader and command are released on the success path here, and on the error path in
            ' the Catch; the connection belongs to the caller and stays open.
            oreader.Close()
            oreader = Nothing
            cmd_r.Dispose()
            cmd_r = Nothing
        Catch ex As Exception
            ' The error is shown to the user and Nothing is returned, so callers must be ready for
            ' an empty result rather than an exception.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            If oreader IsNot Nothing Then oreader.Close()
            If cmd_r IsNot Nothing Then cmd_r.Dispose()
            rettorna = Nothing
        End Try

        Return rettorna
    End Function

    ''' <summary>
    ''' Fills the grid from strcomp, computes the percentages, optionally rescales to qtasca, and
    ''' then closes the connection and hides Panel2.
    ''' </summary>
    Private Sub view_lista_composizioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cn As OleDbConnection = Nothing
        Try
            Dim s() As String
            s = Split(strcomp, ";")
            ' One connection is opened for the whole loop and passed to each
            ' dettagli_record_composizione call instead of opening one per entry.
            cn = New OleDbConnection(stringa_di_connesione)
            cn.Open()
            Dim tmpstr As String
            Dim strtot As Double
            ProgressBar1.Value = 0
            ProgressBar1.Step = 1
            ' The maximum is the last index of the entries, and one step is taken per entry, so
            ' the bar reaches its end as the last entries are processed.
            ProgressBar1.Maximum = UBound(s)
            For k As Integer = 0 To UBound(s)
                tmpstr = ""
                ' Each entry "lot-quantity" splits on "-", for example "12#2023-30" gives lot
                ' "12#2023" and quantity 30; the lot must therefore not contain "-" itself.
                Dim singolo As String() = Split(s(k), "-")
                Dim lt As String = singolo(0)
                Dim qt As Double = singolo(1)
                Dim ricerca As tabella_movimenti_magazzino = New tabella_movimenti_magazzino
                ricerca = dettagli_record_composizione(lt, cn)
                ' A record with no counterparty name is labelled as a carry-over of stock or
                ' surplus; the label becomes the start of the first grid column.
                If ricerca.denominazione_anagrafica = "" Then tmpstr = "RIPORTO GIACENZA/SUPERI OLIO"

                ' VAT number and tax code are added on new lines below the name, so the first grid
                ' column can hold up to three lines.
                If Not ricerca.partita_iva = "" Then
                    ricerca.denominazione_anagrafica = ricerca.denominazione_anagrafica & vbNewLine & "Piva:" & ricerca.partita_iva
                End If
                If Not ricerca.codice_fiscale = "" Then
                    ricerca.denominazione_anagrafica = ricerca.denominazione_anagrafica & vbNewLine & "Cod.Fisc:" & ricerca.codice_fiscale
                End If

                ' Fields are joined with a NUL character and split back below, since stored
                ' text does not contain it.
                tmpstr = tmpstr & ricerca.denominazione_anagrafica & ControlChars.NullChar & ricerca.descrizione_articolo & ControlChars.NullChar & qt & ControlChars.NullChar & ricerca.cod_operazione_causale & ControlChars.NullChar & ricerca.numero_documento & ControlChars.NullChar & ricerca.data_documento
                ricerca = Nothing
                If Not tmpstr = "" Then
                    Dim ricamp() As String = Split(tmpstr, ControlChars.NullChar)
                    ' The operation label always starts with the operation number; document number
                    ' and date are appended only when a document number exists, for example "Op.N°
                    ' 5 - Doc.N° 18 del " followed by the date.
                    Dim strtmp As String = "Op.N° " & ricamp(3)
                    If ricamp(4) <> "" Then
                        strtmp = strtmp & " - Doc.N° " & ricamp(4) & " del " & ricamp(5)
                    End If
                    ' The quantity in the grid comes from the composition string, not from the
                    ' record's load or discharge fields; strtot adds up those same quantities for
                    ' the percentages below.
                    dtgrid.Rows.Add(ricamp(0), strtmp, ricamp(1), Convert.ToDouble(ricamp(2)))
                    strtot += Convert.ToDouble(ricamp(2))
                End If
                ProgressBar1.PerformStep()
                ' Lets the form repaint and the progress bar advance while the loop runs on the UI
                ' thread.
                Application.DoEvents()
            Next
            ' Each row's share of the read total is stored in column 4, for example quantities 30
            ' and 70 give a total of 100 and percentages 30 and 70.
            For k As Integer = 0 To dtgrid.RowCount - 1
                Dim qtita As Double = CDbl(dtgrid.Item(3, k).Value)
                Dim perc As Double = (qtita / strtot) * 100
                dtgrid.Item(4, k).Value = perc
            Next
            ' N0 shows the total with group separators and no decimals.
            Label1.Text = strtot.ToString("N0")
            'COMPRENDE I CASI IN CUI C'E' UNA CORREZIONE SULLO SCARICO
            If qtasca > 0 Then
                Dim qtadavao As Double = qtasca
                Dim qtadavo As Double
                ' Each row becomes qtasca times its percentage; with qtasca 50 and shares 30 and
                ' 70 the rows become 15 and 35, and qtadavo sums them back to 50.
                For k As Integer = 0 To dtgrid.RowCount - 1

                    Dim qperc As Double = CDbl(dtgrid.Item(4, k).Value)
                    Dim qtanw As Double = qtadavao * qperc / 100
                    dtgrid.Item(3, k).Value = qtanw
                    qtadavo += dtgrid.Item(3, k).Value
                Next
                ' The label now shows the sum of the rescaled quantities instead of the read
                ' total.
                Label1.Text = qtadavo.ToString("N0")
                cn.Close()
                cn = Nothing
                Panel2.Visible = False
            Else
                cn.Close()
                cn = Nothing
                Panel2.Visible = False
            End If
            ' Shows how many rows ended up in the grid.
            If dtgrid.Rows.Count > 0 Then
                Label2.Text = "Elementi trovati: " & dtgrid.Rows.Count
            Else
                Label2.Text = "Elementi trovati: 0"
            End If
        Catch ex As Exception
            ' On any error the connection is disposed and the form itself is disposed, so it does
            ' not stay open half-filled.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            If cn IsNot Nothing Then cn.Dispose()
            Me.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Printing uses the grid as it currently stands, including any rescaled quantities, together
    ''' with the text typed into TextBox1.
    ''' </summary>
    Private Sub btnstampa_Click(sender As Object, e As EventArgs) Handles btnstampa.Click
        stampa_composizione(dtgrid, TextBox1.Text)
    End Sub
End Class
