' Builds the export grid of a view_esporta_sian dialog from the movement rows shown in dtgrid, and
' handles the form's search pickers for packaging, document type and vintage. The send handler
' first counts rows whose column 3 is a positive number. It then opens one manager_sian connection
' and reads the company record. For each qualifying row it loads the movement, its article and
' register, and any linked earlier movement, and turns them into one export row. The connection is
' closed after the loop or in the Catch block, and the dialog opens modally only after a last pass
' over columns 7 and 16.
Imports ixtelio
Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills vedsian.dtgrid with one row per qualifying movement and opens that dialog; with no
    ''' qualifying rows it shows a warning instead.
    ''' </summary>
    Private Sub InviaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles InviaToolStripMenuItem.Click
        ' Declared outside Try so the Catch block can close the connection if it was opened.
        Dim manag As manager_sian = Nothing
        Try
            Dim conta As Integer
            Dim datar As Date
            ' datar and imp_prec hold the operation date and column 3 value of the last qualifying
            ' row; they start at Date's default and 0, so the first row, whose column 3 is
            ' positive, never matches them.
            Dim imp_prec As Integer
            ' Counts qualifying rows (column 3 numeric and above zero) to decide whether to go on
            ' and to size the progress bar; for example values 5, blank, 0 and 12 give conta = 2.
            For t As Integer = 0 To dtgrid.RowCount - 1
                If IsNumeric(dtgrid.Item(3, t).Value) = True Then
                    If dtgrid.Item(3, t).Value > 0 Then
                        conta = conta + 1
                    End If
                End If
            Next
            If conta > 0 Then
                Me.Cursor = Cursors.WaitCursor
                ProgressBar1.Visible = True
                ' One movement object is reused: each qualifying row sets its key fields, and the
                ' object returned by dettagli_magazzino_sian replaces it.
                Dim movmag As New tabella_movimenti_magazzino
                manag = New manager_sian(stringa_di_connesione)
                manag.apriconnesione()
                Dim dest_sian As New tabella_azienda
                ' The company record with id 1 supplies the partita_iva written into column 1 of
                ' every export row and the annata_lavorazione fallback used for the vintage.
                dest_sian.id_azienda = 1
                dest_sian = manag.dettagli_aziendasian(dest_sian)

                Dim vedsian As New view_esporta_sian
                ' Starts as "I". Each movement sets it to "C" when esportasian is set and back to
                ' "I" otherwise.
                Dim inserimento As String = "I"
                ProgressBar1.Value = 0
                ProgressBar1.Step = 1
                ' Maximum is the qualifying count, but PerformStep below runs for every grid row;
                ' a ProgressBar does not step past Maximum, so the bar stays full once the count
                ' is reached.
                ProgressBar1.Maximum = conta
                For t As Integer = 0 To dtgrid.RowCount - 1
                    ' Same test as the counting loop, so exactly conta rows reach this branch.
                    If IsNumeric(dtgrid.Item(3, t).Value) AndAlso dtgrid.Item(3, t).Value > 0 Then
                        movmag.id_magazzino = dtgrid.Item(0, t).Value
                        ' The movement is looked up by the id in column 0 together with the year
                        ' in column 23, with svilupposian set before the call.
                        movmag.anno = dtgrid.Item(23, t).Value
                        movmag.svilupposian = True
                        movmag = manag.dettagli_magazzino_sian(movmag)
                        If movmag.esportasian = True Then
                            inserimento = "C"
                        Else
                            inserimento = "I"
                        End If
                        ' A row whose operation date and column 3 value both equal those of the
                        ' previous qualifying row is treated as a repeat and adds no export row;
                        ' datar and imp_prec are still updated below, so in a run of three
                        ' identical rows only the first is exported.
                        If movmag.data_operazione = datar And dtgrid.Item(3, t).Value = imp_prec Then
                        Else
                            Dim rig As New tabella_articoli
                            rig.id_prodotto = movmag.fk_articolo
                            rig = manag.dettagli_articoli_sian(rig)
                            Dim regmag As New tabella_registro_movimenti
                            regmag.id_registro = rig.fkregistro
                            regmag = manag.dettagli_registro_movimenti_sian(regmag)

                            Dim data_as_string As String
                            ' The document date becomes eight digits, day, month and year, with
                            ' the slashes removed; without a valid date, eight spaces keep the
                            ' same width.
                            If IsDate(movmag.data_documento) Then
                                Dim dat_std As Date = movmag.data_documento

                                data_as_string = Replace(dat_std.ToString("dd/MM/yyyy"), "/", "")
                            Else
                                data_as_string = "        "
                            End If

                            Dim codanagraf As Integer
                            Dim codcomm As Integer

                            ' A non-numeric code becomes 0, and S6, S9, S4 and C5 movements export
                            ' 0 whatever code they carry.
                            If IsNumeric(movmag.codice_anagrafica) = True Then
                                codanagraf = movmag.codice_anagrafica
                                If movmag.codice_sian = "S6" Then
                                    codanagraf = 0
                                End If
                                If movmag.codice_sian = "S9" Then
                                    codanagraf = 0
                                End If
                                If movmag.codice_sian = "S4" Then
                                    codanagraf = 0
                                End If
                                If movmag.codice_sian = "C5" Then
                                    codanagraf = 0
                                End If
                            Else
                                codanagraf = 0
                            End If

                            ' codice_committente follows the same rule: a non-numeric value gives
                            ' 0.
                            If IsNumeric(movmag.codice_committente) = True Then
                                codcomm = movmag.codice_committente
                            Else
                                codcomm = 0
                            End If
                            Dim carico_olive As Double
                            Dim scarico_olive As Double
                            Dim carico_sansa As Double
                            Dim scarico_sansa As Double
                            Dim carico_recipienti As Double
                            Dim scarico_recipienti As Double
                            Dim carico_confezionato As Double
                            Dim scarico_confezionato As Double

                            ' Each quantity pair is filled only for the kinds flagged on the
                            ' article's register, scaled by 1000; for example carico 1.25 gives
                            ' 1250. A register with several flags fills several pairs with the
                            ' same figures, and one with none leaves all pairs at 0.
                            If regmag.olive = True Then
                                carico_olive = movmag.carico * 1000
                                scarico_olive = movmag.scarico * 1000
                            Else
                                carico_olive = 0
                                scarico_olive = 0
                            End If
                            If regmag.sansa = True Then
                                carico_sansa = movmag.carico * 1000
                                scarico_sansa = movmag.scarico * 1000
                            Else
                                carico_sansa = 0
                                scarico_sansa = 0
                            End If
                            If regmag.recipienti = True Then
                                carico_recipienti = movmag.carico * 1000
                                scarico_recipienti = movmag.scarico * 1000
                            Else
                                carico_recipienti = 0
                                scarico_recipienti = 0
                            End If
                            If regmag.lotto_confezionamento = True Then
                                carico_confezionato = movmag.carico * 1000
                                scarico_confezionato = movmag.scarico * 1000
                            Else
                                carico_confezionato = 0
                                scarico_confezionato = 0
                            End If


                            ' Category, origin and product flags come from the article and
                            ' overwrite what the movement record carried; these are the values
                            ' written to the export row.
                            movmag.fk_categoria_sian = rig.codice_categoria_sian
                            movmag.fk_origine_sian = rig.codice_origine_sian
                            movmag.prima_spremitura = rig.prima_spremitura
                            movmag.estratto_freddo = rig.estratto_a_freddo
                            movmag.biologico = rig.biologico
                            movmag.conto_terzi = rig.conto_terzi
                            movmag.in_conversione = rig.in_conversione
                            Dim origine_spec_sian As String

                            origine_spec_sian = ""

                            Dim stringhe_singole() As String

                            ' The specific-origin text is built by splitting the article's
                            ' description on ';' and taking only the part before the first '-' of
                            ' each piece as an id. Each id is looked up, and the id_sian values
                            ' are joined with spaces. For example '4-x;9-y' gives the id_sian of
                            ' 4, a space, then that of 9. Empty pieces are skipped, so an empty
                            ' description yields ''.
                            stringhe_singole = Split(rig.descrizione_origine_specifica_sian, ";")
                            For k As Integer = 0 To UBound(stringhe_singole)
                                Dim singole_stringhe_di_origineS() As String
                                singole_stringhe_di_origineS = Split(stringhe_singole(k), "-")
                                If singole_stringhe_di_origineS.Count > 0 Then
                                    If singole_stringhe_di_origineS(0) <> "" Then
                                        Dim origine_sp As New tabella_origine_specifica_sian
                                        origine_sp.id_origine_specifica = singole_stringhe_di_origineS(0)
                                        origine_sp = manag.dettagli_origine_specifica_sian(origine_sp)
                                        If k = 0 Then
                                            origine_spec_sian = origine_sp.id_sian
                                        Else
                                            origine_spec_sian = origine_spec_sian & " " & origine_sp.id_sian
                                        End If
                                        origine_sp = Nothing

                                    End If

                                End If

                            Next
                            ' A1 movements export cod_operazione_causale as the document number
                            ' and put the operation date, not the document date, in column 6.
                            If movmag.codice_sian = "A1" Then
                                movmag.numero_documento = movmag.cod_operazione_causale
                                data_as_string = Replace(movmag.data_operazione.ToString("dd/MM/yyyy"), "/", "")
                            End If
                            Dim Data_mov_sian As String
                            If movmag.codice_sian = "B3" Then
                                Data_mov_sian = Replace(movmag.data_operazione.ToString("dd/MM/yyyy-HH:mm:ss"), "/", "")
                            Else
                                Data_mov_sian = ""
                            End If

                            ' T3 reports the unload quantity in both recipient columns and clears
                            ' the olive columns, replacing the register-based values above.
                            If movmag.codice_sian = "T3" Then
                                carico_recipienti = movmag.scarico * 1000
                                scarico_recipienti = movmag.scarico * 1000
                                carico_olive = 0
                                scarico_olive = 0
                            End If
                            ' For X, the destination container description takes the place of the
                            ' container description written to column 12.
                            If movmag.codice_sian = "X" Then
                                movmag.descrizione_recipiente = movmag.descrizione_recipiente_destinazione
                                movmag.descrizione_recipiente_destinazione = ""
                            End If

                            ' annata_olio defaults to '0000' and takes movmag.annata when numeric;
                            ' origins 12 and 13 are set again further down.
                            Dim d_raccolta As String = ""
                            Dim annata_olio As String = "0000"
                            Dim d_operaz_proc_molit As String = ""
                            If IsNumeric(movmag.annata) = True Then
                                annata_olio = movmag.annata
                            Else
                                annata_olio = "0000"
                            End If
                            ' Harvest and milling timestamps are exported only for origin 13, in
                            ' the ddMMyyyy-HH:mm:ss pattern with the slashes removed. For B3, the
                            ' harvest time built below replaces the one taken from data_raccolta.
                            If movmag.fk_origine_sian = 13 Then
                                If IsDate(movmag.data_raccolta) = True Then
                                    Dim dat_std As Date = movmag.data_raccolta
                                    d_raccolta = Replace(dat_std.ToString("dd/MM/yyyy-HH:mm:ss"), "/", "")
                                End If
                                If movmag.codice_sian = "B3" Then
                                    Dim dat_std As Date = movmag.data_operazione
                                    d_operaz_proc_molit = Replace(dat_std.ToString("dd/MM/yyyy-HH:mm:ss"), "/", "")
                                    ' The Select Case below sets the vintage again for origin 13,
                                    ' so this value is kept only when movmag.annata is not
                                    ' numeric.
                                    annata_olio = dest_sian.annata_lavorazione
                                    Dim d_oper As Date = movmag.data_operazione
                                    Dim d_oper_nuova As Date
                                    Dim ore_min_str As String

                                    d_oper_nuova = DateAdd("h", -1, movmag.data_operazione)
                                    ' The harvest time for B3 is the operation time minus one
                                    ' hour, with seconds set to 00 and the calendar day of that
                                    ' earlier time. For example, 10:35:48 gives 09:35:00, and
                                    ' 00:20 gives 23:20 on the day
                                    ' before.
                                    ore_min_str = d_oper_nuova.Hour.ToString("00") & ":" & d_oper_nuova.Minute.ToString("00") & ":00"

                                    d_oper = CDate(d_oper_nuova.ToString("dd/MM/yyyy") & " " & ore_min_str)

                                    d_raccolta = Replace(d_oper.ToString("dd/MM/yyyy-HH:mm:ss"), "/", "")

                                End If
                            Else
                                d_raccolta = ""
                                d_operaz_proc_molit = ""
                            End If

                            ' Gives a numeric fallback vintage: a non-numeric annata_lavorazione
                            ' is replaced by the current year on the shared dest_sian object, so
                            ' the change also holds for later rows.
                            If IsNumeric(dest_sian.annata_lavorazione) = False Then
                                dest_sian.annata_lavorazione = Date.Today.Year
                            End If
                            ' For origins 12 and 13 a numeric annata wins, and otherwise the
                            ' company's working vintage is used instead of '0000'; other origins
                            ' keep the value chosen earlier.
                            Select Case movmag.fk_origine_sian
                                Case 13


                                    If IsNumeric(movmag.annata) = True Then
                                        annata_olio = movmag.annata
                                    Else
                                        annata_olio = dest_sian.annata_lavorazione
                                    End If
                                Case 12


                                    If IsNumeric(movmag.annata) = True Then
                                        annata_olio = movmag.annata
                                    Else
                                        annata_olio = dest_sian.annata_lavorazione
                                    End If

                            End Select
                            Dim data_cert As String
                            ' The certificate date uses the same eight-digit form but is empty,
                            ' not padded with spaces, when missing.
                            If IsDate(movmag.data_certificato) Then
                                Dim dat_std As Date = movmag.data_certificato
                                data_cert = Replace(dat_std.ToString("dd/MM/yyyy"), "/", "")
                            Else
                                data_cert = ""
                            End If
                            ' G5 movements with a positive load are left out of the export; every
                            ' other movement adds one row.
                            If movmag.codice_sian = "G5" And movmag.carico > 0 Then
                            Else
                                ' Values go in by position, and the linked-movement code below
                                ' addresses cells by index, so adding or moving a value here
                                ' shifts those indexes. Column 7 holds codice_sian, 12 and 13 the
                                ' two container descriptions, 16 and 19 start as '00', 49 is
                                ' inserimento, and 50 to 52 carry the movement id, the linked id
                                ' and the year.
                                vedsian.dtgrid.Rows.Add(True, dest_sian.partita_iva, movmag.codice_magazzino_sian, dtgrid.Item(3, t).Value, Replace(movmag.data_operazione.ToString("dd/MM/yyyy"), "/", ""), movmag.numero_documento, data_as_string, movmag.codice_sian, codanagraf, codcomm, carico_olive, scarico_olive, movmag.descrizione_recipiente, "", movmag.codice_magazzino_dest, movmag.fk_categoria_sian, "00", movmag.fk_origine_sian, origine_spec_sian, "00", "", carico_sansa, scarico_sansa, carico_recipienti, scarico_recipienti, carico_confezionato, scarico_confezionato, 0, movmag.codice_lotto, movmag.annotazioni, movmag.conto_terzi, movmag.prima_spremitura, False, movmag.estratto_freddo, False, movmag.biologico, False, movmag.in_conversione, False, False, False, d_raccolta, d_operaz_proc_molit, annata_olio, movmag.serie_collarini_dal, movmag.serie_collarini_al, movmag.capacita_confezione, data_cert, movmag.numero_certificato, inserimento, movmag.id_magazzino, movmag.id_operazione_precedente, movmag.anno)
                                ' Zeroing after the row is added keeps the original linked id in
                                ' column 51 while skipping the linked-movement lookup for G5.
                                If movmag.codice_sian = "G5" Then
                                    movmag.id_operazione_precedente = 0
                                End If
                                ' When the movement points to an earlier operation, that movement
                                ' and its article are loaded. They fill the row's second-slot
                                ' columns (13, 16, 19, 20, 32, 34, 36, 38) and overwrite quantity
                                ' and lot columns, always in the last row just added.
                                If movmag.id_operazione_precedente > 0 Then
                                    Dim movmagcaric As New tabella_movimenti_magazzino
                                    movmagcaric.svilupposian = True
                                    movmagcaric.id_magazzino = movmag.id_operazione_precedente
                                    movmagcaric.anno = movmag.anno
                                    movmagcaric = manag.dettagli_magazzino_sian(movmagcaric)
                                    ' A C9 linked movement has its unload set to 0, so it never
                                    ' overwrites columns 24 or 26.
                                    If movmagcaric.codice_sian = "C9" Then
                                        movmagcaric.scarico = 0
                                    End If
                                    If movmagcaric.codice_sian = "X" Then
                                        movmag.descrizione_recipiente_destinazione = ""
                                    End If

                                    Dim rigaric As New tabella_articoli
                                    rigaric.id_prodotto = movmagcaric.fk_articolo
                                    rigaric = manag.dettagli_articoli_sian(rigaric)
                                    movmagcaric.fk_categoria_sian = rigaric.codice_categoria_sian
                                    movmagcaric.fk_origine_sian = rigaric.codice_origine_sian
                                    movmagcaric.prima_spremitura = rigaric.prima_spremitura
                                    movmagcaric.estratto_freddo = rigaric.estratto_a_freddo
                                    movmagcaric.biologico = rigaric.biologico
                                    movmagcaric.conto_terzi = rigaric.conto_terzi
                                    movmagcaric.in_conversione = rigaric.in_conversione

                                    ' Nothing from the linked movement is copied unless its
                                    ' article has sian set.
                                    If rigaric.sian = True Then
                                        If movmagcaric.fk_recipiente > 0 Then


                                            ' For O0, O1, N, T10, T11 and X the linked container
                                            ' is not written. B3 puts it in column 12, replacing
                                            ' the movement's own container, and other codes put it
                                            ' in column 13.
                                            Select Case movmag.codice_sian
                                                Case "O0", "O1", "N", "T10", "T11", "X"
                                                Case "B3"
                                                    vedsian.dtgrid(12, vedsian.dtgrid.Rows.Count - 1).Value = movmagcaric.descrizione_recipiente
                                                Case Else

                                                    vedsian.dtgrid(13, vedsian.dtgrid.Rows.Count - 1).Value = movmagcaric.descrizione_recipiente

                                            End Select

                                            ' Only positive linked quantities overwrite the
                                            ' recipient columns, scaled by 1000 like the main
                                            ' ones.
                                            If movmagcaric.carico > 0 Then
                                                vedsian.dtgrid(23, vedsian.dtgrid.Rows.Count - 1).Value = movmagcaric.carico * 1000
                                            End If
                                            If movmagcaric.scarico > 0 Then
                                                vedsian.dtgrid(24, vedsian.dtgrid.Rows.Count - 1).Value = movmagcaric.scarico * 1000
                                            End If

                                        End If
                                        ' A linked movement with a packaged lot supplies the lot
                                        ' code for column 28 and, when positive, the packaged
                                        ' quantities for columns 25 and 26.
                                        If movmagcaric.fk_lotto_confezionato > 0 Then
                                            vedsian.dtgrid(28, vedsian.dtgrid.Rows.Count - 1).Value = movmagcaric.codice_lotto
                                            If movmagcaric.carico > 0 Then
                                                vedsian.dtgrid(25, vedsian.dtgrid.Rows.Count - 1).Value = movmagcaric.carico * 1000
                                            End If
                                            If movmagcaric.scarico > 0 Then
                                                vedsian.dtgrid(26, vedsian.dtgrid.Rows.Count - 1).Value = movmagcaric.scarico * 1000
                                            End If
                                        End If
                                        If movmagcaric.fk_categoria_sian > 0 Then
                                            ' Packaging linked movements report category '00'
                                            ' instead of their own.
                                            If movmagcaric.confezionamento = False Then
                                                vedsian.dtgrid(16, vedsian.dtgrid.Rows.Count - 1).Value = movmagcaric.fk_categoria_sian
                                            Else
                                                vedsian.dtgrid(16, vedsian.dtgrid.Rows.Count - 1).Value = "00"
                                            End If
                                        End If
                                        If movmagcaric.fk_origine_sian > 0 Then
                                            ' orispec is an Integer, so the '00' assigned for O0,
                                            ' O1, T10 and T11 is stored as 0, and column 19
                                            ' receives 0 rather than the text '00'.
                                            Dim orispec As Integer

                                            Select Case movmag.codice_sian
                                                Case "O0"
                                                    orispec = "00"
                                                Case "O1"
                                                    orispec = "00"
                                                Case "T10"
                                                    orispec = "00"
                                                Case "T11"
                                                    orispec = "00"
                                                Case Else

                                                    orispec = movmagcaric.fk_origine_sian
                                            End Select
                                            vedsian.dtgrid(19, vedsian.dtgrid.Rows.Count - 1).Value = orispec

                                        End If

                                        ' The condition tests the linked movement's description,
                                        ' but the ids parsed below come from the linked article's
                                        ' description, using the same split-and-lookup rule as the
                                        ' main row.
                                        If movmagcaric.descrizione_origine_specifica_sian <> "" Then

                                            Select Case movmag.codice_sian
                                                Case "O0"
                                                    vedsian.dtgrid(20, vedsian.dtgrid.Rows.Count - 1).Value = ""
                                                Case "O1"
                                                    vedsian.dtgrid(20, vedsian.dtgrid.Rows.Count - 1).Value = ""
                                                Case "T10"
                                                    vedsian.dtgrid(20, vedsian.dtgrid.Rows.Count - 1).Value = ""
                                                Case "T11"
                                                    vedsian.dtgrid(20, vedsian.dtgrid.Rows.Count - 1).Value = ""
                                                Case Else

                                                    Dim origine_spec As String

                                                    origine_spec = ""

                                                    Dim stringhe_sing() As String

                                                    stringhe_sing = Split(rigaric.descrizione_origine_specifica_sian, ";")
                                                    For k As Integer = 0 To UBound(stringhe_sing)
                                                        Dim singole_str() As String
                                                        singole_str = Split(stringhe_sing(k), "-")
                                                        If singole_str.Count > 0 Then
                                                            If singole_str(0) <> "" Then
                                                                Dim orig_sp As New tabella_origine_specifica_sian
                                                                orig_sp.id_origine_specifica = singole_str(0)
                                                                orig_sp = manag.dettagli_origine_specifica_sian(orig_sp)
                                                                If k = 0 Then
                                                                    origine_spec = orig_sp.id_sian
                                                                Else
                                                                    origine_spec = origine_spec & " " & orig_sp.id_sian
                                                                End If
                                                                orig_sp = Nothing

                                                            End If

                                                        End If

                                                    Next
                                                    vedsian.dtgrid(20, vedsian.dtgrid.Rows.Count - 1).Value = origine_spec
                                            End Select
                                        End If
                                        ' The linked product flags go into the column after each
                                        ' main flag: 32 after 31, 34 after 33, 36 after 35 and 38
                                        ' after 37.
                                        vedsian.dtgrid(32, vedsian.dtgrid.Rows.Count - 1).Value = movmagcaric.prima_spremitura

                                        vedsian.dtgrid(34, vedsian.dtgrid.Rows.Count - 1).Value = movmagcaric.estratto_freddo

                                        vedsian.dtgrid(36, vedsian.dtgrid.Rows.Count - 1).Value = movmagcaric.biologico

                                        vedsian.dtgrid(38, vedsian.dtgrid.Rows.Count - 1).Value = movmagcaric.in_conversione
                                        ' T3 rows end with '00' in columns 16 and 19, whatever the
                                        ' linked movement supplied.
                                        If movmag.codice_sian = "T3" Then
                                            vedsian.dtgrid(16, vedsian.dtgrid.Rows.Count - 1).Value = "00"
                                            vedsian.dtgrid(19, vedsian.dtgrid.Rows.Count - 1).Value = "00"
                                        End If

                                    End If
                                End If
                                rig = Nothing
                                regmag = Nothing

                            End If
                        End If
                        ' Updated for every qualifying row, exported or not, so the repeat check
                        ' always compares with the immediately preceding qualifying row.
                        datar = movmag.data_operazione
                        imp_prec = dtgrid.Item(3, t).Value
                    End If
                    ProgressBar1.PerformStep()
                    ' DoEvents lets the progress bar repaint during the loop; the 40 ms pause is
                    ' added per grid row, so 50 rows take at least two seconds.
                    Application.DoEvents()
                    System.Threading.Thread.Sleep(40)
                Next
                ' Closed once all rows are built; manag is then set to Nothing so the Catch block
                ' does not close it a second time if a later step fails.
                manag.chiudiconnesione()
                manag = Nothing
                ProgressBar1.Visible = False
                ' In a final pass over the export grid, M3 rows get '5' and M4 rows get '7' in
                ' column 16, replacing any linked category.
                For t As Integer = 0 To vedsian.dtgrid.RowCount - 1
                    If vedsian.dtgrid(7, t).Value = "M3" Then
                        vedsian.dtgrid(16, t).Value = "5"
                    End If
                    If vedsian.dtgrid(7, t).Value = "M4" Then
                        vedsian.dtgrid(16, t).Value = "7"
                    End If

                Next
                Me.Cursor = Cursors.Default
                vedsian.ShowDialog()
            Else
                MsgBox("Attenzione non ci sono operazioni da inviare al sian", MsgBoxStyle.Exclamation, "DrateZo")
            End If
        Catch ex As Exception
            ' On any failure the export dialog is not shown; the bar and cursor are reset and the
            ' connection, if still held, is closed.
            ProgressBar1.Visible = False
            ProgressBar1.Value = 0
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Cursor = Cursors.Default
            If manag IsNot Nothing Then
                manag.chiudiconnesione()
                manag = Nothing
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Opens the list of earlier sends without blocking this form.
    ''' </summary>
    Private Sub CercaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CercaToolStripMenuItem.Click
        Dim vedcerc As New view_elenco_invi_sian
        vedcerc.Show()
    End Sub

    Private Sub dtgrid_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dtgrid.MouseMove
        Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The packaging id is read from column 0 of the dialog grid's current row. Its details supply
    ''' the text shown and the id stored in infmagacerca.fkimballo for the search; cancelling leaves
    ''' both unchanged.
    ''' </summary>
    Private Sub btncercaimb_Click(sender As System.Object, e As System.EventArgs) Handles btncercaimb.Click
        Dim vedimb As New view_lista_imballi(False)

        If vedimb.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim managimb As New manager_tabella_imballi(stringa_di_connesione)
            Dim infimb As New tabella_imballi
            infimb.id_imballo = vedimb.dtgrid.Item(0, vedimb.dtgrid.CurrentCell.RowIndex).Value
            infimb = managimb.dettagli_record(infimb)
            txtimb.Text = infimb.descrizione_imballo
            infmagacerca.fkimballo = infimb.id_imballo
        End If
    End Sub

    ''' <summary>
    ''' Undoes the packaging pick by resetting the filter id to 0 and clearing the text.
    ''' </summary>
    Private Sub btnazzeraimb_Click(sender As System.Object, e As System.EventArgs) Handles btnazzeraimb.Click

        infmagacerca.fkimballo = 0
        txtimb.Text = ""
    End Sub

    Private Sub cmbtipodoc_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbtipodoc.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires when the user changes the selection, not on changes made in
    ''' code, so only a user choice updates fk_tipodocumento; value is read late-bound from the
    ''' selected item.
    ''' </summary>
    Private Sub cmbtipodoc_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cmbtipodoc.SelectionChangeCommitted
        infmagacerca.fk_tipodocumento = cmbtipodoc.SelectedItem.value
    End Sub

    ''' <summary>
    ''' Takes a vintage from the current row of the view_lista_annate dialog and shows its
    ''' description in txtannata. Unlike the packaging pick it sets no infmagacerca field, any
    ''' exception is discarded, and the dialog is closed whether or not OK was chosen.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click

        Try

            Dim conta As New view_lista_annate
            If conta.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim tabella As New tabella_annata
                Dim manager As New manager_tabella_annata(stringa_di_connesione)
                tabella.id_annata = conta.dtgrid.Item(0, conta.dtgrid.CurrentCell.RowIndex).Value
                tabella = manager.dettagli_record(tabella)
                txtannata.Text = tabella.descrizione_annata

            End If
            conta.Close()
            conta = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears only the vintage text; no filter field is touched.
    ''' </summary>
    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        txtannata.Text = ""
    End Sub

    Private Sub tlautoft_Click(sender As System.Object, e As System.EventArgs) Handles tlautoft.Click

    End Sub
End Class
