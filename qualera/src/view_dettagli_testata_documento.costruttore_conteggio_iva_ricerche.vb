Imports ixtelio

Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens document id_testata of year anno. nuovo tells a document just created by the caller
    ''' (it takes the company's CMR text) from one opened again. The managers and the company and
    ''' document-type records the form works on are created here, and the header is read before
    ''' Load fills the controls from it.
    ''' </summary>
    Public Sub New(ByVal id_testata As Integer, ByVal anno As Integer, ByVal nuovo As Boolean)
        InitializeComponent()

        nuovo1 = nuovo
        mng = New manager_tabella_testata_documenti(stringa_di_connesione)
        mng_righe = New manager_tabella_righe_documenti(stringa_di_connesione)
        mng_tipodoc = New manager_tabella_tipo_documenti(stringa_di_connesione)
        mngazz = New manager_tabella_azienda(stringa_di_connesione)
        infazz = New tabella_azienda
        info_tipodoc = New tabella_tipo_documenti
        infop = New tabella_testata_opportunita
        stampa_articoli_mancanti = New List(Of tabella_articoli_mancanti)

        info_testata = New tabella_testata_documenti
        info_testata.id_testata = id_testata
        info_testata.anno = anno
        info_testata = mng.dettagli_record(info_testata)

        AddHandler Me.Load, AddressOf view_dettagli_testata_documento_Load
        AddHandler Me.KeyDown, AddressOf view_dettagli_testata_documento_KeyDown
        AddHandler Me.FormClosing, AddressOf view_dettagli_testata_documento_FormClosing
    End Sub

    ''' <summary>
    ''' Shown when a step of the save transaction fails.
    ''' </summary>
    Private Sub messaggio()
        MsgBox("Errore transazione", MsgBoxStyle.Critical, "DrateZo")
    End Sub

    ''' <summary>
    ''' KeyPress handler of the payment-date cell of dtgridpag: digits, the date separator and the
    ''' editing keys pass; a typed dot or dash becomes "/", anything else is refused.
    ''' </summary>
    Private Sub ap(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = "."c Or e.KeyChar = "-"c Then
            e.KeyChar = "/"c
        End If
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) And e.KeyChar <> "/"c Then
            e.Handled = True
        End If
    End Sub

#Region "liste"

    ''' <summary>
    ''' Fills the appearance combo with a blank first item of value 0; a missing list resets the key to 0.
    ''' </summary>
    Private Sub carica_aspetto()
        Try
            cmbaspetto.Items.Clear()
            Dim mng As New manager_tabella_aspetto(stringa_di_connesione)
            Dim lstaspetto As New List(Of tabella_aspetto)
            lstaspetto = mng.elenco_record
            If Not IsNothing(lstaspetto) Then
                cmbaspetto.DisplayMember = "descrizione_aspetto"
                cmbaspetto.Items.Add(New With {.descrizione_aspetto = "", .value = 0})
                For i = 0 To lstaspetto.Count - 1
                    cmbaspetto.Items.Add(New With {.descrizione_aspetto = lstaspetto(i).descrizione_aspetto, .value = lstaspetto(i).id_aspetto})
                Next
            Else
                info_testata.fk_aspetto = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            cmbaspetto.Items.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the transport combo with a blank first item of value 0; a missing list resets the key to 0.
    ''' </summary>
    Private Sub carica_trasporto()
        Try
            cmbtrasporto.Items.Clear()
            Dim mng As New manager_tabella_trasporti(stringa_di_connesione)
            Dim lsttrasporti As New List(Of tabella_trasporti)
            lsttrasporti = mng.elenco_record
            If Not IsNothing(lsttrasporti) Then
                cmbtrasporto.DisplayMember = "descrizione_trasporto"
                cmbtrasporto.Items.Add(New With {.descrizione_trasporto = "", .value = 0})
                For i = 0 To lsttrasporti.Count - 1
                    cmbtrasporto.Items.Add(New With {.descrizione_trasporto = lsttrasporti(i).descrizione_trasporto, .value = lsttrasporti(i).id_trasporto})
                Next
            Else
                info_testata.fk_trasporto = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            cmbtrasporto.Items.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the warehouse combo with a blank first item of value 0; a failure resets the key to 0.
    ''' </summary>
    Private Sub carica_magazzini()
        Try
            cmblistamagazzini.Items.Clear()
            Dim manager_magazzini As New manager_tabella_magazzini(stringa_di_connesione)
            Dim listamagaz As New List(Of tabella_magazzini)
            listamagaz = manager_magazzini.elenco_record()
            If Not IsNothing(listamagaz) Then
                cmblistamagazzini.DisplayMember = "denominazione"
                cmblistamagazzini.Items.Add(New With {.denominazione = "", .value = 0})
                For u As Integer = 0 To listamagaz.Count - 1
                    cmblistamagazzini.Items.Add(New With {.denominazione = listamagaz.Item(u).denominazione, .value = listamagaz.Item(u).id_magazzino})
                Next
            Else
                info_testata.fk_magazzino = 0
            End If
        Catch ex As Exception
            cmblistamagazzini.Items.Clear()
            info_testata.fk_magazzino = 0
        End Try
    End Sub

    ''' <summary>
    ''' Reads the opportunity whose period holds the document date; the box is ticked when there is
    ''' one, and the opportunity's prices are then used for the lines.
    ''' </summary>
    Private Sub carica_opportunita(ByVal data_documento As Date)
        Try
            infop = mng.carica_opportunita(data_documento)
            If infop.id > 0 And infop.anno > 0 Then
                chkopp.Checked = True
                chkopp.Text = "Opportunità attiva " & infop.denominazione
            Else
                chkopp.Checked = False
            End If
        Catch ex As Exception
            infop = New tabella_testata_opportunita
            chkopp.Checked = False
        End Try
    End Sub

#End Region

#Region "righe"

    ''' <summary>
    ''' Numeric value of a cell; empty or non-numeric cells count as 0.
    ''' </summary>
    Private Function valore_cella(ByVal colonna As Integer, ByVal riga As Integer) As Double
        If IsNumeric(DataGridView1.Item(colonna, riga).Value) Then
            Return CDbl(DataGridView1.Item(colonna, riga).Value)
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Makes a row the current one, so the lookups and salva_rigo work on it. Without rows a new
    ''' one is added first.
    ''' </summary>
    Private Function rigo_corrente() As Integer
        If DataGridView1.RowCount = 0 Then
            DataGridView1.Rows.Add()
            DataGridView1(28, 0).Value = False
            DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(1)
        End If
        If IsNothing(DataGridView1.CurrentCell) Then
            DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1)
        End If
        Return DataGridView1.CurrentCell.RowIndex
    End Function

    ''' <summary>
    ''' Recomputes one line: colli from pallets, weights from the per-box weights, the price not
    ''' typed from the one typed (gross when the document uses VAT-inclusive prices, net
    ''' otherwise), the net amount after the line discount, the VAT, the purchase amount and the
    ''' profit. A line counted by colli (column 31) is priced on the colli instead of the weight.
    ''' </summary>
    Private Sub ricalcola_rigo(ByVal r As Integer)
        Dim decimali As Integer = infazz.decimali
        Dim decimali_qta As Integer = infazz.decimali_qta

        ' Colli from pallets x colli per pallet, weights from colli x weight per box, only when the
        ' line holds those factors.
        Dim colli_pedana As Double = crea_totale_colli(valore_cella(14, r), valore_cella(15, r), decimali_qta)
        If colli_pedana <> 0 Then DataGridView1.Item(16, r).Value = colli_pedana
        Dim colli As Double = valore_cella(16, r)
        If valore_cella(39, r) <> 0 And colli <> 0 Then
            DataGridView1.Item(17, r).Value = crea_totale_pesoLordo(colli, valore_cella(39, r), decimali_qta)
        End If
        If valore_cella(38, r) <> 0 And colli <> 0 Then
            DataGridView1.Item(18, r).Value = crea_totale_pesoNetto(colli, valore_cella(38, r), decimali_qta)
        End If

        Dim iva As Double = valore_cella(25, r)
        If chkpziv.Checked = True Then
            DataGridView1.Item(19, r).Value = crea_prezzo_netto(valore_cella(20, r), iva, decimali)
        Else
            DataGridView1.Item(20, r).Value = crea_prezzo_ivato(valore_cella(19, r), iva, decimali)
        End If

        Dim qta As Double = valore_cella(18, r)
        If DataGridView1.Item(31, r).Value = True Then qta = valore_cella(16, r)

        Dim sconto As String = ""
        If Not IsNothing(DataGridView1.Item(21, r).Value) Then sconto = DataGridView1.Item(21, r).Value.ToString
        Dim prezzo_scontato As Double = crea_prezzoNettoScontato(valore_cella(19, r), sconto, decimali)
        Dim importo As Double = crea_totaleNetto(prezzo_scontato, qta, 2)
        DataGridView1.Item(22, r).Value = importo
        DataGridView1.Item(27, r).Value = crea_importoImposta(importo, iva)

        Dim importo_acquisto As Double = Math.Round(qta * valore_cella(32, r), 2, MidpointRounding.AwayFromZero)
        DataGridView1.Item(37, r).Value = importo_acquisto
        DataGridView1.Item(34, r).Value = conteggia_utlile_euro(importo, importo_acquisto, 2)
        DataGridView1.Item(35, r).Value = conteggia_utlile_percentuale(prezzo_scontato, valore_cella(32, r), 2)
    End Sub

    ''' <summary>
    ''' Recomputes the current line after one of its cells was filled.
    ''' </summary>
    Private Sub salva_rigo()
        Try
            Me.Validate()
            If DataGridView1.RowCount = 0 Or IsNothing(DataGridView1.CurrentCell) Then Exit Sub
            ricalcola_rigo(DataGridView1.CurrentCell.RowIndex)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes every line, e.g. after lines were imported with their signs changed.
    ''' </summary>
    Private Sub riconteggia_righe()
        Try
            Me.Validate()
            For r As Integer = 0 To DataGridView1.RowCount - 1
                ricalcola_rigo(r)
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Totals of the document from its lines. The taxable amount is summed per VAT rate and the
    ''' VAT is taken on each rate's total. The rebate (txtabbuono, an amount or a chain of
    ''' percentages) goes on the taxable amount when chkscimp is ticked, otherwise on the total
    ''' due. The pension fund contribution (txtpercaliqcassa on the taxable amount, or the amount
    ''' typed in txtritena) carries its own VAT (txtivacassa); the withholding tax (txtritacc on
    ''' the share txtpercritsuimp of the taxable amount) and ENASARCO (txtpercenasarco, or the
    ''' amount typed) are taken off the total due. With salva the VAT summary of the document is
    ''' written as well.
    ''' </summary>
    Private Sub conteggio_iva(ByVal salva As Boolean)
        Try
            Me.Validate()
            Dim conteggi As New conteggio_documento
            Dim riepilogo As New List(Of tabella_riepilogo_iva_documenti)
            Dim totale_acquisto As Double = 0

            For r As Integer = 0 To DataGridView1.RowCount - 1
                If DataGridView1.Item(28, r).Value = True And valore_cella(22, r) = 0 Then Continue For
                Dim fk_iva As Integer = valore_cella(24, r)
                Dim voce As tabella_riepilogo_iva_documenti = riepilogo.Find(Function(x) x.fk_iva = fk_iva)
                If IsNothing(voce) Then
                    voce = New tabella_riepilogo_iva_documenti
                    voce.fk_testata = info_testata.id_testata
                    voce.anno = info_testata.anno
                    voce.fk_iva = fk_iva
                    voce.codice_iva = DataGridView1.Item(23, r).Value & ""
                    voce.descrizione_iva = DataGridView1.Item(26, r).Value & ""
                    voce.iva = valore_cella(25, r)
                    riepilogo.Add(voce)
                End If
                voce.totale_imponibile = voce.totale_imponibile + valore_cella(22, r)
                totale_acquisto = totale_acquisto + valore_cella(37, r)
            Next

            Dim imponibile_lordo As Double = 0
            For Each voce In riepilogo
                imponibile_lordo = imponibile_lordo + voce.totale_imponibile
            Next
            Dim imponibile As Double = imponibile_lordo
            Dim sconto_totale As Double = 0

            ' The rebate on the taxable amount is shared among the rates in proportion.
            If chkscimp.Checked = True And txtabbuono.Text <> "" And imponibile_lordo <> 0 Then
                imponibile = conteggi.abbuono_documento(imponibile_lordo, txtabbuono.Text)
                Dim rapporto As Double = imponibile / imponibile_lordo
                For Each voce In riepilogo
                    voce.totale_imponibile = Math.Round(voce.totale_imponibile * rapporto, 2, MidpointRounding.AwayFromZero)
                Next
                sconto_totale = imponibile_lordo - imponibile
            End If

            Dim totale_iva As Double = 0
            For Each voce In riepilogo
                voce.totale_imposta = Math.Round(voce.totale_imponibile * voce.iva / 100, 2, MidpointRounding.AwayFromZero)
                totale_iva = totale_iva + voce.totale_imposta
            Next

            ' Pension fund contribution and its VAT.
            Dim perc_cassa As Double = 0
            If IsNumeric(txtpercaliqcassa.Text) Then perc_cassa = CDbl(txtpercaliqcassa.Text)
            Dim cassa As Double = 0
            If perc_cassa <> 0 Then
                cassa = calcola_imponibile_cassa(perc_cassa, imponibile)
            ElseIf IsNumeric(txtritena.Text) Then
                cassa = CDbl(txtritena.Text)
            End If
            Dim iva_cassa As Double = 0
            If IsNumeric(txtivacassa.Text) Then iva_cassa = CDbl(txtivacassa.Text)
            Dim imposta_cassa As Double = 0
            If cassa <> 0 And iva_cassa <> 0 Then imposta_cassa = calcola_imposta_cassa(cassa, iva_cassa)
            If cassa <> 0 Then
                Dim fk_iva_cassa As Integer = 0
                If IsNumeric(txtfkivacassa.Text) Then fk_iva_cassa = CInt(txtfkivacassa.Text)
                Dim voce As tabella_riepilogo_iva_documenti = riepilogo.Find(Function(x) x.fk_iva = fk_iva_cassa)
                If IsNothing(voce) Then
                    voce = New tabella_riepilogo_iva_documenti
                    voce.fk_testata = info_testata.id_testata
                    voce.anno = info_testata.anno
                    voce.fk_iva = fk_iva_cassa
                    voce.codice_iva = txtcodiceivacassa.Text
                    voce.descrizione_iva = txtrifamministrativo.Text
                    voce.iva = iva_cassa
                    riepilogo.Add(voce)
                End If
                voce.totale_imponibile = voce.totale_imponibile + cassa
                voce.totale_imposta = voce.totale_imposta + imposta_cassa
                totale_iva = totale_iva + imposta_cassa
            End If

            Dim totale As Double = imponibile + cassa + totale_iva

            ' Withholding tax on the share of the taxable amount it applies to (100% when unset).
            Dim perc_ritenuta As Double = 0
            If IsNumeric(txtritacc.Text) Then perc_ritenuta = CDbl(txtritacc.Text)
            Dim perc_imponibile_ritenuta As Double = 100
            If IsNumeric(txtpercritsuimp.Text) AndAlso CDbl(txtpercritsuimp.Text) <> 0 Then perc_imponibile_ritenuta = CDbl(txtpercritsuimp.Text)
            Dim ritenuta As Double = calcola_imponibile_ritenuta(perc_ritenuta, imponibile, perc_imponibile_ritenuta)

            ' ENASARCO, from its rate on the taxable amount or as typed.
            Dim perc_enasarco As Double = 0
            If IsNumeric(txtpercenasarco.Text) Then perc_enasarco = CDbl(txtpercenasarco.Text)
            Dim enasarco As Double = 0
            If perc_enasarco <> 0 Then
                enasarco = Math.Round(imponibile * perc_enasarco / 100, 2, MidpointRounding.AwayFromZero)
            ElseIf IsNumeric(txttotaleenasarco.Text) Then
                enasarco = CDbl(txttotaleenasarco.Text)
            End If

            Dim totale_documento As Double = totale - ritenuta - enasarco
            ' The rebate on the total due, when it is not taken on the taxable amount.
            If chkscimp.Checked = False And txtabbuono.Text <> "" Then
                Dim scontato As Double = conteggi.abbuono_documento(totale_documento, txtabbuono.Text)
                sconto_totale = totale_documento - scontato
                totale_documento = scontato
            End If
            conteggi = Nothing

            txttotimponibile.Text = imponibile.ToString("N2")
            txttotale_iva.Text = totale_iva.ToString("N2")
            txttotale.Text = totale.ToString("N2")
            txttotsc.Text = sconto_totale.ToString("N2")
            txtritena.Text = cassa.ToString("N2")
            txttotrtacc.Text = ritenuta.ToString("N2")
            txttotaleenasarco.Text = enasarco.ToString("N2")
            txttotale_documento.Text = totale_documento.ToString("N2")
            txttotacq.Text = totale_acquisto.ToString("N2")
            txtutile.Text = conteggia_utlile_euro(imponibile, totale_acquisto, 2).ToString("N2")
            txtutileperc.Text = conteggia_utlile_percentuale(imponibile, totale_acquisto, 2).ToString("N2")

            With info_testata
                .totale_imponibile = imponibile
                .totale_iva = totale_iva
                .totale = totale
                .totale_sconto = sconto_totale
                .ritenuta_enasarco = cassa
                .totale_ritenuta_acconto = ritenuta
                .totale_enasarco = enasarco
                .totale_documento = totale_documento
                .totale_acquisto = totale_acquisto
            End With

            If salva = True Then
                Dim manager_iva As New manager_tabella_riepilogo_iva_documenti(stringa_di_connesione)
                manager_iva.inserimento_record(riepilogo, info_testata.id_testata, info_testata.anno)
                manager_iva = Nothing
            End If
            riepilogo = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

#End Region

#Region "ricerche sul rigo"

    ''' <summary>
    ''' F3: the article picked from the list goes on the current line with its code, description,
    ''' unit, register, VAT (the customer's own rate wins), the customer's discount, the purchase
    ''' price and the price of the document's price list; quantity 1.
    ''' </summary>
    Private Sub carica_articoli()
        Try
            Dim vista As New view_lista_prodotti(info_testata.fk_magazzino)
            If vista.ShowDialog = DialogResult.OK Then
                Dim ar As New tabella_articoli
                Dim mar As New manager_tabella_articoli(stringa_di_connesione)
                ar.id_prodotto = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                ar = mar.dettagli_record(ar)
                mar = Nothing
                If Not IsNothing(ar) Then
                    Dim r As Integer = rigo_corrente()
                    Dim t As String = ar.descrizione
                    If Not (ar.descrizione_cultivar = "") Then t = t & vbNewLine & "VARIETA' " & ar.descrizione_cultivar
                    If Not (ar.annotazione = "") Then t = t & vbNewLine & ar.annotazione
                    DataGridView1(28, r).Value = False
                    DataGridView1(1, r).Value = ar.codice
                    DataGridView1(9, r).Value = t
                    DataGridView1(10, r).Value = ar.descrizione_um
                    DataGridView1(11, r).Value = ar.id_prodotto
                    DataGridView1(12, r).Value = ar.fkregistro
                    DataGridView1(32, r).Value = ar.prezzo_acquistonetto

                    Dim tc As New tabella_anagrafica
                    Dim mc As New manager_tabella_anagrafica(stringa_di_connesione)
                    tc.id_anagrafica = info_testata.fk_anagrafica
                    tc = mc.dettagli_record(tc)
                    mc = Nothing
                    If Not IsNothing(tc) AndAlso tc.fk_iva > 0 Then
                        Dim ti As New tabella_aliquote_iva
                        Dim mi As New manager_tabella_aliquoteiva(stringa_di_connesione)
                        ti.id_iva = tc.fk_iva
                        ti = mi.dettagli_record(ti)
                        DataGridView1(23, r).Value = ti.codice_iva
                        DataGridView1(24, r).Value = ti.id_iva
                        DataGridView1(25, r).Value = ti.iva
                        DataGridView1(26, r).Value = ti.descrizione_iva
                    Else
                        DataGridView1(23, r).Value = ar.cod_iva
                        DataGridView1(24, r).Value = ar.fk_idiva
                        DataGridView1(25, r).Value = ar.iva
                        DataGridView1(26, r).Value = ar.descrizione_iva
                    End If
                    If Not IsNothing(tc) Then DataGridView1(21, r).Value = tc.sconto

                    If info_tipodoc.scarico Then
                        ' Price lists 1 to 9 are the article's prezzoN, flagged ivato_N when the
                        ' price includes VAT.
                        If info_testata.fk_listino >= 1 And info_testata.fk_listino <= 9 Then
                            Dim prezzo As Double = CallByName(ar, "prezzo" & info_testata.fk_listino, CallType.Get)
                            Dim ivato As Boolean = CallByName(ar, "ivato_" & info_testata.fk_listino, CallType.Get)
                            If ivato = False Then
                                DataGridView1(19, r).Value = prezzo
                                DataGridView1(20, r).Value = crea_prezzo_ivato(prezzo, valore_cella(25, r), 2)
                            Else
                                DataGridView1(20, r).Value = prezzo
                                DataGridView1(19, r).Value = crea_prezzo_netto(prezzo, valore_cella(25, r), infazz.decimali)
                            End If
                        End If
                    Else
                        DataGridView1(19, r).Value = ar.prezzo_acquistonetto
                    End If
                    DataGridView1(18, r).Value = 1
                    salva_rigo()
                    conteggio_iva(False)
                End If
                ar = Nothing
            End If
            vista.Close()
            vista = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' F2: the packaging picked goes on the current line, with its net and gross weight per box.
    ''' </summary>
    Private Sub carica_imballi()
        Try
            Dim lp As New view_lista_imballi(True)
            If lp.ShowDialog = DialogResult.OK Then
                Dim manimballi As New manager_tabella_imballi(stringa_di_connesione)
                Dim imb As New tabella_imballi
                imb.id_imballo = lp.dtgrid.Item(0, lp.dtgrid.CurrentCell.RowIndex).Value
                imb = manimballi.dettagli_record(imb)
                manimballi = Nothing
                If Not IsNothing(imb) Then
                    Dim r As Integer = rigo_corrente()
                    DataGridView1(5, r).Value = imb.descrizione_imballo
                    DataGridView1(6, r).Value = imb.id_imballo
                    DataGridView1(38, r).Value = imb.peso_netto
                    DataGridView1(39, r).Value = imb.peso_lordo
                    salva_rigo()
                    conteggio_iva(False)
                End If
                imb = Nothing
            End If
            lp.Close()
            lp = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' F7: the sub-packaging of the line's packaging.
    ''' </summary>
    Private Sub carica_Sottoimballo()
        Try
            If DataGridView1.RowCount = 0 Then Exit Sub
            Dim r As Integer = rigo_corrente()
            If valore_cella(6, r) <= 0 Then
                MsgBox("Specificare prima l'imballo di riferimento", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            Dim scegli_sottoimballo As New view_lista_sottoimballi(CInt(valore_cella(6, r)))
            If scegli_sottoimballo.ShowDialog = DialogResult.OK Then
                ' Column 0 of the chooser holds the id and column 1 the description.
                DataGridView1(52, r).Value = scegli_sottoimballo.dtgrid.Item(0, scegli_sottoimballo.dtgrid.CurrentCell.RowIndex).Value
            End If
            scegli_sottoimballo.Close()
            scegli_sottoimballo = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' F4: the lot picked goes on the current line with its vintage and, when the lot has one, its
    ''' packaging.
    ''' </summary>
    Private Sub carica_lotti()
        Try
            Dim lista_lotti As New view_lista_lotti
            ' A barcode read with chklotti on opens the list on the lots of that article.
            lista_lotti.barcode = txtbarcode.Text
            lista_lotti.caricadabarcode = (txtbarcode.Text <> "")
            If lista_lotti.ShowDialog() = DialogResult.OK Then
                Dim tabella_lotto As New tabella_lotti
                Dim manlotto As New manager_tabella_lotti(stringa_di_connesione)
                ' Column 0 of the lot list holds id_lotto_indice.
                tabella_lotto.id_lotto_indice = lista_lotti.dtgrid.Item(0, lista_lotti.dtgrid.CurrentCell.RowIndex).Value
                tabella_lotto = manlotto.dettagli_record(tabella_lotto)
                manlotto = Nothing
                If Not IsNothing(tabella_lotto) Then
                    Dim r As Integer = rigo_corrente()
                    DataGridView1(3, r).Value = tabella_lotto.codice_lotto
                    DataGridView1(4, r).Value = tabella_lotto.id_lotto_indice
                    DataGridView1(13, r).Value = tabella_lotto.annata
                    If tabella_lotto.fk_imballo > 0 Then
                        DataGridView1(5, r).Value = tabella_lotto.descrizione_imballo
                        DataGridView1(6, r).Value = tabella_lotto.fk_imballo
                    End If
                    salva_rigo()
                End If
                tabella_lotto = Nothing
            End If
            lista_lotti.Close()
            lista_lotti = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

#End Region

#Region "pagamenti"

    ''' <summary>
    ''' Builds the payment schedule of the document in dtgridpag from its payment type: with no
    ''' days set, one row due on the document date and already settled; otherwise one row per slot
    ''' with days above 0, due that many days after the document date, for the slot's share of the
    ''' total. salva_tutto writes the rows.
    ''' </summary>
    Private Sub crea_scadenziario_pagamenti()
        Try
            If info_tipodoc.pagamenti = False Then Exit Sub
            If info_testata.totale_documento = 0 Then Exit Sub
            Dim pagamento As New tabella_tipi_pagamenti
            Dim m_tipi_pagamenti As New manager_tabella_tipi_pagamenti(stringa_di_connesione)
            pagamento.id_pagamento = info_testata.fk_pagamento
            pagamento = m_tipi_pagamenti.dettagli_record(pagamento)
            m_tipi_pagamenti = Nothing
            If IsNothing(pagamento) Then Exit Sub

            Dim data_doc As Date = DateTime.Parse(info_testata.data_documento)
            Dim giorni() As Integer = {pagamento.giorni1, pagamento.giorni2, pagamento.giorni3, pagamento.giorni4, pagamento.giorni5, pagamento.giorni6}
            Dim rate() As Double = {pagamento.rata1, pagamento.rata2, pagamento.rata3, pagamento.rata4, pagamento.rata5, pagamento.rata6}

            dtgridpag.Rows.Clear()
            If giorni.All(Function(g) g = 0) Then
                dtgridpag.Rows.Add(0, data_doc, data_doc, info_testata.totale_documento, True, pagamento.descrizione_pagamento, "", "", 0)
                info_testata.totale_da_saldare = 0
                info_testata.pagato = True
                chkpgm.Checked = True
            Else
                info_testata.totale_da_saldare = info_testata.totale_documento
                For s As Integer = 0 To 5
                    If giorni(s) > 0 Then
                        Dim importo As Double = Math.Round(info_testata.totale_documento * rate(s) / 100, 2, MidpointRounding.AwayFromZero)
                        dtgridpag.Rows.Add(0, data_doc.AddDays(giorni(s)), Nothing, importo, False, pagamento.descrizione_pagamento, "", "", 0)
                    End If
                Next
            End If
            pagamento = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

#End Region

End Class
