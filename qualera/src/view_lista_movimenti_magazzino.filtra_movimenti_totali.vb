' Runs the warehouse movement search for this form: filtra_movimenti copies the filter controls
' into the shared infmagacerca criteria object, asks manager_tabella_movimenti_magazzino for
' movements between two dates, and writes one colour-coded dtgrid row per movement. It then calls
' totale, which reads load, unload and price back out of the grid and writes quantity and
' average-price totals to Label10. totale_righe_selezionate does the same for rows ticked in the
' selection column. Both totals methods rely on the column positions set in Rows.Add (1 selection
' flag, 15 load, 16 unload, 17 net price), so reordering those arguments breaks them. Form-level
' totmolite, totcargen, totscargen and pzmdogen are shared state that these methods reset and
' overwrite.
Imports ixtelio
Imports System.Math
Imports System.Data.SqlClient
Partial Public Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the criteria, loads the movements, fills the grid, then computes totals and checks
    ''' for anomalies. Any exception is shown in a message box instead of propagating.
    ''' </summary>
    Private Sub filtra_movimenti()
        Try
            ' Reset before the loop that sums the load of milled rows, so totals from a previous
            ' search are not carried over.
            totmolite = 0
            Dim listamov As New List(Of tabella_movimenti_magazzino)
            Dim manager_magazzino As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            With infmagacerca
                .accorcianomeclatore = chksolodesccaus.Checked
                .accorciaanagrafica = chksolodenanag.Checked
                .modalita_frantoio = iazz.frantoiano
                infmagacerca.fk_nomeclatore = txtnomcl.Text
                infmagacerca.ordina_per_orario = chkorcar.Checked
                infmagacerca.solo_esportati_al_sian = chksoloespsian.Checked
                infmagacerca.solo_da_esportare_sian = chksolodaespsian.Checked
                infmagacerca.visualizza_produttori_lotto = chkvisprodlotti.Checked
                infmagacerca.lottorecipiente = txtlottorec.Text
                ' The range fields below all follow one rule: the text must be numeric and greater
                ' than zero, otherwise the field becomes 0. For example "12" gives 12, while "-3",
                ' "0", "abc" and an empty box all give 0.
                If IsNumeric(txtnop.Text) Then
                    If txtnop.Text > 0 Then
                        .numero_operazione = txtnop.Text
                    Else : .numero_operazione = 0
                    End If
                Else
                    .numero_operazione = 0
                End If
                If IsNumeric(txtnopA.Text) Then
                    If txtnopA.Text > 0 Then
                        .numero_oprazione_A = txtnopA.Text
                    Else : .numero_oprazione_A = 0
                    End If
                Else
                    .numero_oprazione_A = 0
                End If
                If IsNumeric(txtdamol.Text) Then
                    If txtdamol.Text > 0 Then
                        .numero_molitura = txtdamol.Text
                    Else : .numero_molitura = 0
                    End If
                Else
                    .numero_molitura = 0
                End If
                If IsNumeric(txtamol.Text) Then
                    If txtamol.Text > 0 Then
                        .numero_molitura_A = txtamol.Text
                    Else : .numero_molitura_A = 0
                    End If
                Else
                    .numero_molitura_A = 0
                End If
                If IsNumeric(txtopnomeclatore.Text) Then
                    If txtopnomeclatore.Text > 0 Then
                        .cod_operazione_causale = txtopnomeclatore.Text
                    Else : .cod_operazione_causale = 0
                    End If
                Else
                    .cod_operazione_causale = 0
                End If
                If IsNumeric(txtopnomeclatoreA.Text) Then
                    If txtopnomeclatoreA.Text > 0 Then
                        .cod_operazione_causale_A = txtopnomeclatoreA.Text
                    Else : .cod_operazione_causale_A = 0
                    End If
                Else
                    .cod_operazione_causale_A = 0
                End If
                If IsNumeric(txtopscbil.Text) Then
                    If txtopscbil.Text > 0 Then
                        .numero_bilancia = txtopscbil.Text
                    Else : .numero_bilancia = 0
                    End If
                Else
                    .numero_bilancia = 0
                End If
                If IsNumeric(txtopscbilA.Text) Then
                    If txtopscbilA.Text > 0 Then
                        .numero_bilancia_A = txtopscbilA.Text
                    Else : .numero_bilancia_A = 0
                    End If
                Else
                    .numero_bilancia_A = 0
                End If
                .bilancia = txtbilico.Text
                .tracciabilita = chktrac.Checked
                .numero_documento = txtndc.Text
                .numero_documento_A = txtandc.Text
                .attiva_ricerca_fatturato = chkattft.Checked
                .fatturato = chkft.Checked
                .attiva_ricerca_pagato = chkattpag.Checked
                .pagato = chkpag.Checked
                .imballi = chkimballi.Checked
                .annata = txtannata.Text
                .solo_carico = chksolocarico.Checked
                .solo_scarico = chksoloscarico.Checked
                .attiva_ricerca_campgna_olearia = chkattriccamp.Checked
                .posizione = txtposizione.Text
                .autofattura = chkautofatt.Checked
                .fattura = chkfatt.Checked
                .emette_ricevuta = chksoggemettericv.Checked
                .attiva_ricerca_per_molitura = chkattivamolito.Checked
                .molite = chkmolite.Checked
                .carica_solo_ricevute_da_emettere = chksoloricevutedaemettere.Checked
                .carica_solo_autofatture_da_emettere = chksoloautofatturedaemettere.Checked
                .solo_A9 = chksololive.Checked
                .solo_espandimento_sansa = chcksoloespandimentosansa.Checked
                .solo_olive_conto_terzi = chksolooliveCT.Checked
                .solo_moliuture_conto_terzi = chksolomoliturecterzi.Checked
                ' Copies whatever fk_recipiente infmagacerca already holds; this method never sets
                ' fk_recipiente itself, so the value comes from earlier use of the object.
                If chkprod.Checked = True Then
                    .fkrecipiente_per_molitura = .fk_recipiente
                Else
                    .fkrecipiente_per_molitura = 0
                End If
                .solo_sansa_conto_deposito = chksansacontodep.Checked
                .solo_olio_deposito_conto_terzi = chkoldepcttz.Checked
                .solo_sansa_deposito_conto_terzi = chksolosansapressoterzi.Checked
                .solo_acquisti_olio_italiano = chksoloacqita.Checked
                .estratto_freddo = chkef.Checked
                .prima_spremitura = chkprimasprem.Checked
                .biologico = chkbio.Checked
                .conto_terzi = chkct.Checked
                .in_conversione = chkinconv.Checked
            End With
            infmagacerca.fk_nomeclatore = txtnomcl.Text
            infmagacerca.solo_b3 = chksolomoliture.Checked
            infmagacerca.solo_a1 = chksoloolive.Checked
            infmagacerca.solo_css = chksolosansa.Checked
            infmagacerca.solo_s1 = chksolovendite.Checked
            infmagacerca.solo_g3 = chksoloscarichisansa.Checked
            infmagacerca.solo_m1 = chksolotravasi.Checked
            infmagacerca.solo_o1 = chksolocambicateg.Checked
            infmagacerca.solo_n = chksolodeclass.Checked
            infmagacerca.solo_g7 = chksolosuperidisansa.Checked
            infmagacerca.solo_sp = chksoloperditeolio.Checked
            infmagacerca.solo_nocciolino = chcksolonocciolino.Checked
            infmagacerca.solo_acqua_vegetazione = chksoloacquaveg.Checked
            infmagacerca.solo_moliture_conto_deposito = chkmolcdep.Checked
            infmagacerca.solo_restituzione_contoterzi = chksolorestct.Checked
            If chkfondipendenti.Checked = True Then
                infmagacerca.solo_fondi_pendenti = True
            Else
                infmagacerca.solo_fondi_pendenti = False
            End If
            infmagacerca.annopagamento = txtannopag.Text
            infmagacerca.idtipopagamento = txtidpag.Text
            infmagacerca.attivaricercaperpagamento = chkattivaricercaperpagmaneto.Checked
            infmagacerca.ordina_per_indice_annuale = chkordanno.Checked
            infmagacerca.ordine_per_indice_giornaliero = chkordgiorno.Checked
            infmagacerca.ordina_per_indice_causale = chkordcaus.Checked
            infmagacerca.ordina_per_indice_scontrino = chkordbil.Checked
            infmagacerca.carichisenzafondi = chksolosenzafondi.Checked
            ' Cleared first so that container and specific origin pairs from an earlier search do
            ' not remain in the criteria when the grid is now empty.
            infmagacerca.descrizione_origine_specifica_sian = ""
            If dtgriorspsian.Rows.Count > 0 Then
                Dim i As Integer = 0
                Dim origspec As String = ""
                ' Joins each row as "column0-column1", separated by ";" and with no trailing
                ' separator. For example, rows (A,1) and (B,2) give "A-1;B-2".
                For i = 0 To dtgriorspsian.Rows.Count - 1
                    origspec = ""
                    origspec = dtgriorspsian.Item(0, i).Value & "-" & dtgriorspsian.Item(1, i).Value
                    If i > 0 Then
                        infmagacerca.descrizione_origine_specifica_sian = infmagacerca.descrizione_origine_specifica_sian & ";"
                    End If
                    infmagacerca.descrizione_origine_specifica_sian = infmagacerca.descrizione_origine_specifica_sian & origspec
                    origspec = ""
                Next
            End If

            ' Appending the time texts widens the two pickers into inclusive day bounds, from the
            ' start of the first day to the last second of the last day.
            Dim dal_tutto As Date = txtdal.Value.Date & " 00:00:00"
            Dim tutto_al As Date = txtal.Value.Date & " 23:59:59"
            ' The result may be Nothing. The code below guards against that, but still runs totale
            ' and assigns it to lststampa.
            listamov = manager_magazzino.elenco_record(dal_tutto, tutto_al, infmagacerca, manager_tabella_movimenti_magazzino.stato.undefined, chksian.Checked)
            ' With CheckBox3 ticked the grid is not cleared, so new results are appended to
            ' earlier ones. The totals and the anomaly scan then cover both sets of rows.
            If CheckBox3.Checked = False Then
                dtgrid.Rows.Clear()
            End If
            ' totcar, totscar and selez here are loop-local; only selez is used, always as False
            ' for the selection column.
            If IsNothing(listamov) = False Then
                Dim totcar As Double = 0
                Dim totscar As Double = 0
                Dim selez As Boolean = False
                For i = 0 To listamov.Count - 1
                    selez = False
                    ' The order of these three blocks matters. The first and third can both append
                    ' to descrizione_recipiente, giving two "=>>" lines. The block further down
                    ' fires only when descrizione_recipiente is empty, which none of these cover.
                    If listamov.Item(i).descrizione_recipiente <> "" And listamov.Item(i).descrizione_recipiente_destinazione <> "" Then
                        listamov.Item(i).descrizione_recipiente = listamov.Item(i).descrizione_recipiente & vbCrLf & "=>>" & listamov.Item(i).descrizione_recipiente_destinazione
                    End If
                    If listamov.Item(i).codice_lotto <> "" And listamov.Item(i).descrizione_recipiente_destinazione <> "" Then
                        listamov.Item(i).codice_lotto = listamov.Item(i).codice_lotto & vbCrLf & "=>>" & listamov.Item(i).descrizione_recipiente_destinazione
                    End If
                    If listamov.Item(i).descrizione_recipiente <> "" And listamov.Item(i).codice_lotto_dest <> "" Then
                        listamov.Item(i).descrizione_recipiente = listamov.Item(i).descrizione_recipiente & vbCrLf & "=>>" & listamov.Item(i).codice_lotto_dest
                    End If
                    ' Builds the multi-line party cell: the name, then optional lines for plot,
                    ' parcel and harvest date.
                    Dim campoanag As String = listamov.Item(i).denominazione_anagrafica
                    If listamov.Item(i).descrizione_fondo <> "" Then
                        campoanag = campoanag & vbCrLf & "Fondo: " & listamov.Item(i).descrizione_fondo
                    End If
                    If listamov.Item(i).particella <> "" Then
                        campoanag = campoanag & vbCrLf & "Particella: " & listamov.Item(i).particella
                    End If
                    ' The harvest date is shown as day/month/two-digit year and hour:minute, for
                    ' example "05/11/23 - 14:30".
                    If IsDate(listamov.Item(i).data_raccolta) = True Then
                        Dim dataraccolta As Date
                        If IsDate(listamov.Item(i).data_raccolta) = True Then
                            dataraccolta = listamov.Item(i).data_raccolta
                        End If
                        campoanag = campoanag & vbCrLf & "Data raccolta: " & dataraccolta.ToString("dd/MM/yy") & " - " & dataraccolta.ToString("HH:mm")
                    End If

                    ' In package mode the article, load and unload columns show the package and
                    ' its piece counts instead of the goods, and the cultivar is blanked. The
                    ' later "Imballo:" append is skipped in this mode so the package is not shown
                    ' twice.
                    If chkimballi.Checked = True Then
                        listamov.Item(i).descrizione_articolo = listamov.Item(i).descrizione_imballo
                        listamov.Item(i).carico = listamov.Item(i).colli_carico
                        listamov.Item(i).scarico = listamov.Item(i).colli_scarico
                        listamov.Item(i).descrizione_cultivar = ""
                    End If
                    ' A numeric document number is stored in the cell as a Double, anything else
                    ' as the original text.
                    Dim numero_documento As Object = Nothing
                    If IsNumeric(listamov.Item(i).numero_documento) = True Then
                        numero_documento = Convert.ToDouble(listamov.Item(i).numero_documento)
                    Else : numero_documento = listamov.Item(i).numero_documento
                    End If
                    If listamov.Item(i).fkimballo > 0 And chkimballi.Checked = False Then
                        listamov.Item(i).descrizione_articolo = listamov.Item(i).descrizione_articolo & vbCrLf & "Imballo: " & listamov.Item(i).descrizione_imballo
                    End If
                    ' Used when the movement has no container description: the destination lot is
                    ' then appended to the lot code instead.
                    If listamov.Item(i).codice_lotto_dest <> "" And listamov.Item(i).descrizione_recipiente = "" Then
                        listamov.Item(i).codice_lotto = listamov.Item(i).codice_lotto & vbCrLf & "=>>" & listamov.Item(i).codice_lotto_dest
                    End If
                    ' Argument order defines the grid columns. Index 1 is the selection checkbox
                    ' read by totale_righe_selezionate, 15 to 17 are load, unload and net price
                    ' read by both totals methods, and index 25 is another False flag.
                    Dim riga As Integer = dtgrid.Rows.Add(listamov.Item(i).id_magazzino, False, listamov.Item(i).numero_operazione, listamov.Item(i).numero_operazioni_sian, listamov.Item(i).data_operazione.ToString("dd/MM/yy HH:mm"), listamov.Item(i).descrizione_nomeclatore, listamov.Item(i).descrizione_tipodocumento, listamov.Item(i).descrizione_magazzino_destinazione, numero_documento, listamov.Item(i).data_documento, campoanag, listamov.Item(i).denominazione_committente, listamov.Item(i).descrizione_articolo, listamov.Item(i).descrizione_cultivar, listamov.Item(i).annata, listamov.Item(i).carico, listamov.Item(i).scarico, listamov.Item(i).prezzo_netto, listamov.Item(i).descrizione_recipiente, listamov.Item(i).codice_lotto, listamov.Item(i).giacenza_prima, listamov.Item(i).giacenza_dopo, listamov.Item(i).um, listamov.Item(i).anno, listamov.Item(i).annotazioni, selez, listamov.Item(i).fk_anagrafica, listamov.Item(i).id_operazione_precedente, listamov.Item(i).posizione, listamov.Item(i).colli_totali, listamov.Item(i).targa, listamov.Item(i).fk_tipodocumento, listamov.Item(i).fk_testata_documento, listamov.Item(i).fk_rigo_documento, listamov.Item(i).fk_articolo, listamov.Item(i).fk_fondo_pendente, listamov.Item(i).fk_rigo_fondo_pendente, listamov.Item(i).fk_nomeclatore, listamov.Item(i).id_traccia_molitura, listamov.Item(i).esportasian, listamov.Item(i).descrizione_autofattura, listamov.Item(i).autofattura, listamov.Item(i).emette_ricevuta, listamov.Item(i).prezzo_ivato, listamov.Item(i).totale_euro, listamov.Item(i).saldo_euro, listamov.Item(i).descrizione_trasportatore, listamov.Item(i).pagato, listamov.Item(i).descrizione_tipopagamento, listamov.Item(i).idtipopagamento, listamov.Item(i).annopagamento, listamov.Item(i).composizione_prima, listamov.Item(i).composizione)
                    ' Only the load quantity of milled movements counts toward totmolite.
                    If listamov.Item(i).molite = True Then
                        totmolite = totmolite + listamov.Item(i).carico
                    End If
                    ' Later colour assignments override earlier ones. Red for negative stock
                    ' survives only if the row is unpaid, chkabilitacolorestato is unticked and
                    ' the row is not a tracked sale, because LightBlue is applied last.
                    If listamov.Item(i).giacenza_prima < 0 Or listamov.Item(i).giacenza_dopo < 0 Then
                        dtgrid.Rows(riga).DefaultCellStyle.BackColor = Color.Red
                    End If
                    If listamov.Item(i).pagato = True Then
                        dtgrid.Rows(riga).DefaultCellStyle.BackColor = Color.LightGreen
                    Else
                        If chkabilitacolorestato.Checked = True Then
                            dtgrid.Rows(riga).DefaultCellStyle.BackColor = System.Drawing.Color.OrangeRed
                        End If
                    End If
                    If listamov.Item(i).segna_come_vendita_tracciata = True Then
                        dtgrid.Rows(riga).DefaultCellStyle.BackColor = Color.LightBlue
                    End If
                Next
                ' The cursor is reset only when a list came back; the Catch block resets it on
                ' errors.
                Me.Cursor = Cursors.Default
            End If
            ' Must run after the grid is filled, because totale reads its values from dtgrid
            ' rather than from listamov.
            totale()
            ' lststampa holds only this search's list, even when CheckBox3 kept older rows in the
            ' grid.
            lststampa = listamov
            dtgrid.ClearSelection()
            ' Warns once if any row, including rows appended earlier, is still Red. Rows with
            ' negative stock that were recoloured by the later rules do not trigger it.
            For i = 0 To dtgrid.RowCount - 1
                If dtgrid.Rows(i).DefaultCellStyle.BackColor = Color.Red Then
                    MsgBox("Attenzione sono state rilevate delle anomalie", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit For
                End If
            Next
        Catch ex As Exception
            ' Any failure in building criteria, loading or filling the grid ends up here. The grid
            ' may be left partly filled and the totals not refreshed.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Sums every grid row into load, unload and value totals, stores them in totcargen, totscargen
    ''' and pzmdogen, and writes the summary to Label10.
    ''' </summary>
    Private Sub totale()
        If dtgrid.Rows.Count > 0 Then
            Dim totcar As Double = 0
            Dim totscar As Double = 0
            ' The average price is the sum of load×price minus the sum of unload×price, divided by
            ' the net quantity. For example, load 100 at 5 and unload 40 at 6 give (500-240)/60 =
            ' 4.33. The value is that net quantity times the rounded price.
            Dim somca, sompz, somma_giorni As Double
            Dim pzmedio As Double

            Dim importoruriga As Double
            Dim totalecarico As Double
            Dim totaleimporto As Double
            Dim importoscarico As Double
            Dim i As Integer
            totcar = 0
            totscar = 0
            somca = 0
            sompz = 0
            totcargen = 0
            totscargen = 0
            pzmdogen = 0
            ' Column 15 is added without a numeric check; column 16 is used only when numeric.
            ' importoscarico is zeroed each pass, so a row with a non-numeric unload adds nothing
            ' to the unload value.
            For i = 0 To dtgrid.Rows.Count - 1
                totcar = totcar + dtgrid.Item(15, i).Value
                importoruriga = dtgrid.Item(15, i).Value * dtgrid.Item(17, i).Value
                If IsNumeric(dtgrid.Item(16, i).Value) = True Then
                    totscar = totscar + dtgrid.Item(16, i).Value
                    importoscarico = dtgrid.Item(16, i).Value * dtgrid.Item(17, i).Value
                End If
                totaleimporto = totaleimporto + importoscarico
                totalecarico = totalecarico + importoruriga
                importoruriga = 0
                importoscarico = 0
            Next
            ' These form-level fields keep the totals after the method returns;
            ' totale_righe_selezionate overwrites them with selection totals.
            totcargen = totcar
            totscargen = totscar

            somca = totcar - totscar
            somma_giorni = totalecarico - totaleimporto
            ' A net quantity of zero or less skips the division. For example, load 50 and unload
            ' 50 give somca 0, so the price and value both become 0 instead of dividing by zero.
            If somca > 0 Then
                pzmedio = somma_giorni / somca
                ' The label shows the unrounded pzmedio, but the value uses the rounded pzmdogen.
                ' With the figures in the comment above, 4.3333 rounds to 4.33 at two decimals,
                ' giving 60 × 4.33 = 259.80 rather than 260.
                pzmdogen = Math.Round(pzmedio, decimaliusati, MidpointRounding.AwayFromZero)
                sompz = somca * pzmdogen
            Else
                pzmedio = 0
                pzmdogen = 0
                sompz = 0
            End If
            ' The longer label with Tot.Molite and Saldo appears only when totmolite is exactly
            ' -1; any other value gives the plain label.
            If totmolite = -1 Then
                Dim saldolavora As Double = totcargen - totmolite
                Label10.Text = "Tot.Molite: " & totmolite.ToString("N" & decimaliqta) & "Saldo " & saldolavora & " - Tot.Carico: " & totcar.ToString("N" & decimaliqta) & " - Tot.Scarico: " & totscar.ToString("N" & decimaliqta) & " = " & somca.ToString("N" & decimaliqta) & " - Pz.Medio: " & pzmedio.ToString("N" & decimaliusati) & " - Totale €.: " & sompz.ToString("N2")
            Else
                Label10.Text = "Tot.Carico: " & totcar.ToString("N" & decimaliqta) & " - Tot.Scarico: " & totscar.ToString("N" & decimaliqta) & " = " & somca.ToString("N" & decimaliqta) & " - Pz.Medio: " & pzmedio.ToString("N" & decimaliusati) & " - Totale €.: " & sompz.ToString("N2")
            End If
        Else
            ' With an empty grid the label ends up as just " - N° 0".
            Label10.Text = ""
        End If
        ' The row count is always appended and counts every grid row.
        Label10.Text = Label10.Text & " - N° " & dtgrid.RowCount
    End Sub
    ''' <summary>
    ''' Same calculation as totale, restricted to rows whose selection checkbox in column 1 is
    ''' ticked. It overwrites the same shared totals fields.
    ''' </summary>
    Private Sub totale_righe_selezionate()
        ' totale selezionati
        If dtgrid.Rows.Count > 0 Then
            Dim totcar As Double = 0
            Dim totscar As Double = 0
            Dim somca, sompz, somma_giorni As Double
            Dim pzmedio As Double

            Dim importoruriga As Double
            Dim totalecarico As Double
            Dim totaleimporto As Double
            Dim importoscarico As Double
            Dim i As Integer
            totcar = 0
            totscar = 0
            somca = 0
            sompz = 0
            totcargen = 0
            totscargen = 0
            pzmdogen = 0
            For i = 0 To dtgrid.Rows.Count - 1
                ' Only ticked rows add to the sums. With no rows ticked, every total stays 0 and
                ' the price and value fall into the zero branch below.
                If dtgrid.Item(1, i).Value = True Then
                    totcar = totcar + dtgrid.Item(15, i).Value
                    importoruriga = dtgrid.Item(15, i).Value * dtgrid.Item(17, i).Value
                    If IsNumeric(dtgrid.Item(16, i).Value) = True Then
                        totscar = totscar + dtgrid.Item(16, i).Value
                        importoscarico = dtgrid.Item(16, i).Value * dtgrid.Item(17, i).Value
                    End If
                    totaleimporto = totaleimporto + importoscarico
                    totalecarico = totalecarico + importoruriga
                    importoruriga = 0
                    importoscarico = 0
                End If
            Next
            ' These now hold the selection totals, replacing the full-grid figures totale stored.
            totcargen = totcar
            totscargen = totscar

            somca = totcar - totscar
            somma_giorni = totalecarico - totaleimporto
            If somca > 0 Then
                pzmedio = somma_giorni / somca
                pzmdogen = Math.Round(pzmedio, decimaliusati, MidpointRounding.AwayFromZero)
                sompz = somca * pzmdogen
            Else
                pzmedio = 0
                pzmdogen = 0
                sompz = 0
            End If
            ' As in totale, Tot.Molite and Saldo are shown only when totmolite equals -1.
            ' totmolite itself still comes from all milled rows of the last search, not from the
            ' selection.
            If totmolite = -1 Then
                Dim saldolavora As Double = totcargen - totmolite
                Label10.Text = "Tot.Molite: " & totmolite.ToString("N" & decimaliqta) & "Saldo " & saldolavora & " - Tot.Carico: " & totcar.ToString("N" & decimaliqta) & " - Tot.Scarico: " & totscar.ToString("N" & decimaliqta) & " = " & somca.ToString("N" & decimaliqta) & " - Pz.Medio: " & pzmedio.ToString("N" & decimaliusati) & " - Totale €.: " & sompz.ToString("N2")
            Else
                Label10.Text = "Tot.Carico: " & totcar.ToString("N" & decimaliqta) & " - Tot.Scarico: " & totscar.ToString("N" & decimaliqta) & " = " & somca.ToString("N" & decimaliqta) & " - Pz.Medio: " & pzmedio.ToString("N" & decimaliusati) & " - Totale €.: " & sompz.ToString("N2")
            End If
        Else
            Label10.Text = ""
        End If
        ' The count appended here is still every grid row, not the number of selected rows.
        Label10.Text = Label10.Text & " - N° " & dtgrid.RowCount
        ' fine totale selezionati
    End Sub
End Class
