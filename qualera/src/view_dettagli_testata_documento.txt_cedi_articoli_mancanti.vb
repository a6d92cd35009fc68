' Imports a fixed-width order text file into the document's row grid, pricing each line from an
' external Access orders database, then records which articles of that order are absent from the
' file. The menu handler reads company settings and opens an OLE DB connection to the orders
' database. It parses every "02" record, looks its code up by the order number typed in the
' toolbar, builds a row with prices, VAT and margin, and appends it to DataGridView1. It then
' compares the order's database rows with grid column 1, stores the unmatched articles, and
' reloads them through carica_articoli_manacanti. The rows and missing entries are linked to
' info_testata's id and year, and ricarica_per_colore colours rows by the price-list code in
' column 36.
Imports System.Data.OleDb
Imports System.IO
Imports ixtelio
Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Company record 1 is loaded first because it supplies the orders path, the provider type and
    ''' the decimal count used for every rounding below. Both settings must be non-empty, otherwise
    ''' the handler shows a message and stops before any connection is opened.
    ''' </summary>
    Private Sub TXTCeDiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXTCeDiToolStripMenuItem.Click
        Dim info_azienda As New tabella_azienda
        info_azienda.id_azienda = 1
        Dim manager_info_azienda As New manager_tabella_azienda(stringa_di_connesione)
        info_azienda = manager_info_azienda.dettagli_record(info_azienda)
        If info_azienda.path_ordini = "" Then
            MsgBox("Specificare il percorso degli ordini", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If
        If info_azienda.provider_ordine = "" Then
            MsgBox("Specificare il provider del database", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If
        Dim str As String = ""
        ' The provider text selects the OLE DB driver: "mdb" uses Jet 4.0 and "accdb" uses ACE
        ' 12.0, both with Data Source set to path_ordini.
        If info_azienda.provider_ordine = "mdb" Then
            str = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & info_azienda.path_ordini
        End If
        If info_azienda.provider_ordine = "accdb" Then
            str = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & info_azienda.path_ordini & ";Persist Security Info=False;"
        End If
        ' The connection is opened before the file dialog and is shared by the per-line price
        ' lookups and the final missing-articles query. It is closed at the end of the OK branch.
        Dim cn As New OleDbConnection(str)
        cn.Open()

        Dim file As New OpenFileDialog
        Dim result As DialogResult = file.ShowDialog

        If result = Windows.Forms.DialogResult.OK Then

            ' The whole file is read into memory first, so the reader is closed before any parsing
            ' or database work. An empty file adds no rows to the grid, but the missing-articles
            ' check below still runs.
            Dim receiver As New StreamReader(file.FileName)
            Dim riga As String = ""
            Dim lista_righe As New ArrayList
            Do
                riga = receiver.ReadLine
                If Not riga Is Nothing Then
                    lista_righe.Add(riga)
                End If
            Loop Until riga Is Nothing
            receiver.Close()
            If lista_righe.Count > 0 Then
                ' The header note row carries only the order reference from the toolbar text box,
                ' with note set True. It is appended before the article rows, so it sits above
                ' them in the grid.
                Dim righe_ordine As New tabella_righe_documenti
                'nota di testata
                With righe_ordine
                    .fk_testata = info_testata.id_testata
                    .descrizione_articolo = "Riferimento Ordine n. " & ToolStriptxtriford.Text
                    .note = True
                    .anno = info_testata.anno
                End With

                ' The array order defines the grid columns. Index 1 is codice_articolo, which is
                ' later matched against the order's codes, and index 36 is note_rigo, which
                ' ricarica_per_colore reads. Article rows repeat the same layout.
                DataGridView1.Rows.Add(New Object() {"", righe_ordine.codice_articolo, "", righe_ordine.codice_lotto, righe_ordine.fk_lotto_confezionato, righe_ordine.descrizione_imballo, righe_ordine.fk_imballo, righe_ordine.descrizione_recipiente, righe_ordine.fk_recipiente, righe_ordine.descrizione_articolo, righe_ordine.um, righe_ordine.fk_articolo, righe_ordine.fkregistro, righe_ordine.annata, righe_ordine.pedane, righe_ordine.colli1, righe_ordine.colli, righe_ordine.peso_lordo, righe_ordine.peso_netto, righe_ordine.prezzo_netto, righe_ordine.prezzo_ivato, righe_ordine.sconto, righe_ordine.importo_netto, righe_ordine.codice_iva, righe_ordine.fk_iva, righe_ordine.iva, righe_ordine.descrizione_iva, righe_ordine.imposta, righe_ordine.note, righe_ordine.codice_nomeclatore, righe_ordine.fk_nomeclatore, righe_ordine.conteggio_acolli, righe_ordine.prezzo_acquisto, righe_ordine.prezzo_ordine, righe_ordine.utile_rigo, righe_ordine.utile_percentuale, righe_ordine.note_rigo, righe_ordine.importo_netto_acquisto, righe_ordine.peso_netto_cassetta, righe_ordine.peso_lordo_cassetta, righe_ordine.posizione, righe_ordine.targa, righe_ordine.testata_ddt, righe_ordine.rigo_ddt, righe_ordine.anno_ddt, righe_ordine.id_lotto_recipiente, "", righe_ordine.fk_pedana, righe_ordine.descrizione_pedana})
            End If

            Dim codice_prodotto As String = ""
            Dim ean As String = ""
            For Each riga In lista_righe
                ' These values are reset on every pass. A code with no match in the orders
                ' database therefore keeps price zero and an empty ean, which later yields
                ' note_rigo "<>".
                Dim prezzo_unitario As Double = 0
                codice_prodotto = ""
                Dim prezzo_ordine As Double = 0
                ean = ""
                ' Only records beginning with "02" are imported. Fields are fixed-width and
                ' 1-based: code at 8-19, description at 20-69, unit at 70-71, net weight at 72-78,
                ' line amount at 79-87, VAT amount at 88-96 and VAT rate at 97-99.
                Dim cod_record As String = Mid(riga, 1, 2)
                If cod_record = "02" Then
                    Dim referenza_lotto As String = Mid(riga, 8, 12)
                    Dim descrizione As String = Mid(riga, 20, 50)
                    Dim codice_um As String = Mid(riga, 70, 2)
                    Dim peso_netto_linea As String = Mid(riga, 72, 7)
                    ' The weight field holds five integer digits and two decimals, and CInt drops
                    ' the leading zeros. For example, "0012550" becomes "125,50". The amount field
                    ' at 79 follows the same pattern with six integer and three decimal digits, so
                    ' "001234500" becomes "1234,500".
                    peso_netto_linea = CInt(Mid(peso_netto_linea, 1, 5)) & "," & Mid(peso_netto_linea, 6, 2)
                    Dim importo_linea As String = Mid(riga, 79, 9)
                    importo_linea = CInt(Mid(importo_linea, 1, 6)) & "," & Mid(importo_linea, 7, 3)
                    ' CInt strips leading zeros from the 12-character code, so both the lookup
                    ' below and the later grid comparison use the bare number.
                    Dim codice As Integer = CInt(referenza_lotto)

                    Dim codice_iva As String = ""


                    ' The query joins order header and rows, filtered by order number and article
                    ' code, and only the first matching row is read. Positional ? parameters bind
                    ' in the order they are added, so numero must be added before codice.
                    Dim qry_lotto As String = "SELECT ean,prezzo,sconto,marg,promo FROM testata INNER JOIN righe ON testata.id=righe.fktestata WHERE numero=? AND codice=?"
                    Dim cmd_lotto As New OleDbCommand(qry_lotto, cn)
                    cmd_lotto.Parameters.AddWithValue("@numero", ToolStriptxtriford.Text)
                    cmd_lotto.Parameters.AddWithValue("@codice", CStr(codice))
                    Dim dr_lotto As OleDbDataReader = cmd_lotto.ExecuteReader
                    If dr_lotto.HasRows = True Then
                        dr_lotto.Read()

                        ' prezzo and promo are rounded to the company's decimal count, with ties
                        ' away from zero. The sconto column goes into codice_prodotto and from
                        ' there into the row's sconto.
                        prezzo_unitario = Math.Round(dr_lotto.Item("prezzo"), info_azienda.decimali, MidpointRounding.AwayFromZero)
                        codice_prodotto = dr_lotto.Item("sconto")
                        prezzo_ordine = Math.Round(dr_lotto.Item("promo"), info_azienda.decimali, MidpointRounding.AwayFromZero)
                        ean = dr_lotto.Item("ean")
                    End If
                    dr_lotto.Close()

                    Dim importo_iva_linea As String = Mid(riga, 88, 9)
                    importo_iva_linea = CInt(Mid(importo_iva_linea, 1, 6)) & "," & Mid(importo_iva_linea, 7, 3)

                    codice_iva = Mid(riga, 97, 3)
                    ' When the three-digit VAT field reads 34, the rate used becomes 22 and the
                    ' unit price is taken from the file's line amount instead of the database
                    ' price.
                    If CDbl(codice_iva) = 34 Then
                        codice_iva = 22
                        prezzo_unitario = Math.Round(CDbl(importo_linea), info_azienda.decimali, MidpointRounding.AwayFromZero)
                    End If
                    Dim righe_ordine As New tabella_righe_documenti
                    With righe_ordine
                        .fk_testata = info_testata.id_testata
                        .codice_articolo = codice
                        .codice_lotto = ""
                        .fk_lotto_confezionato = 0
                        .descrizione_imballo = ""
                        .fk_imballo = 0
                        .descrizione_recipiente = ""
                        .fk_recipiente = 0
                        .descrizione_articolo = Trim(descrizione)
                        .um = codice_um
                        .fk_articolo = 0
                        .fkregistro = 0
                        .annata = ""
                        .pedane = 0
                        .colli1 = 0
                        .colli = 0
                        .peso_lordo = 0
                        .peso_netto = peso_netto_linea
                        .prezzo_netto = prezzo_unitario
                        .sconto = codice_prodotto
                        ' The file's line amount becomes the purchase price. Both the purchase
                        ' price and the order price are then rounded to the company's decimals.
                        .prezzo_acquisto = importo_linea
                        .prezzo_ordine = prezzo_ordine
                        .prezzo_acquisto = Math.Round(.prezzo_acquisto, info_azienda.decimali, MidpointRounding.AwayFromZero)
                        .prezzo_ordine = Math.Round(.prezzo_ordine, info_azienda.decimali, MidpointRounding.AwayFromZero)

                        Dim conteggio As New conteggio_documento
                        ' For a loading document type, the sale price is replaced by the purchase
                        ' price and sconto is cleared. importo_netto and importo_netto_acquisto
                        ' then come out equal, so the margin below is zero.
                        If info_tipodoc.carico = True Then
                            .prezzo_netto = .prezzo_acquisto
                            .sconto = ""
                        End If
                        ' Both totals come from conteggio_documento.totale_rigo with the same
                        ' weight and sconto and differ only in price, so their difference is the
                        ' line margin.
                        .importo_netto = conteggio.totale_rigo(.peso_netto, .prezzo_netto, .sconto)
                        .importo_netto_acquisto = conteggio.totale_rigo(.peso_netto, .prezzo_acquisto, .sconto)

                        Dim info_iva As New tabella_aliquote_iva
                        Dim manager_info_iva As New manager_tabella_aliquoteiva(stringa_di_connesione)
                        ' VAT details are looked up by rate value rather than by code. A positive
                        ' fk_iva is treated as a match; otherwise the VAT-inclusive price equals
                        ' the net price.
                        info_iva.iva = CDbl(codice_iva)
                        info_iva = manager_info_iva.dettagli_record_per_valore(info_iva)
                        .codice_iva = info_iva.codice_iva
                        .fk_iva = info_iva.id_iva
                        .iva = info_iva.iva
                        .descrizione_iva = info_iva.descrizione_iva
                        If .fk_iva > 0 Then
                            .imposta = conteggio.imposta_iva_rigo(.importo_netto, .iva)
                            Dim castello_iva As Double = 0
                            ' For example, a net price of 10 at 22% gives 10 + 2.2 = 12.20. This
                            ' price is rounded to two decimals whatever the company's decimal
                            ' setting.
                            castello_iva = .prezzo_netto * .iva / 100
                            .prezzo_ivato = .prezzo_netto + castello_iva
                            .prezzo_ivato = Math.Round(.prezzo_ivato, 2, MidpointRounding.AwayFromZero)
                        Else
                            .prezzo_ivato = .prezzo_netto
                        End If

                        .note = True
                        .codice_nomeclatore = ""
                        .fk_nomeclatore = 0
                        .conteggio_acolli = False
                        .anno = info_testata.anno
                        ' The margin percentage is measured on the purchase total. Sale 120 and
                        ' purchase 100 give margin 20 and 20%. When both totals are negative, -120
                        ' and -100 give margin -20 and a ratio of +20, which is flipped to -20.
                        ' The cases with a zero total set both fields to zero.
                        If .importo_netto > 0 And .importo_netto_acquisto > 0 Then
                            Dim importo_acquisto As Double = .importo_netto_acquisto
                            Dim ricavo As Double = .importo_netto
                            Dim utile As Double = ricavo - importo_acquisto
                            .utile_rigo = utile.ToString("N2")
                            Dim percentuale As Double = 100 * utile / importo_acquisto
                            .utile_percentuale = CInt(percentuale)
                        End If
                        If .importo_netto < 0 And .importo_netto_acquisto < 0 Then
                            Dim importo_acquisto As Double = .importo_netto_acquisto
                            Dim ricavo As Double = .importo_netto
                            Dim utile As Double = ricavo - importo_acquisto
                            .utile_rigo = utile.ToString("N2")
                            Dim percentuale As Double = 100 * utile / importo_acquisto
                            percentuale = percentuale * -1
                            .utile_percentuale = CInt(percentuale)
                        End If
                        If .importo_netto = 0 And .importo_netto_acquisto = 0 Then
                            .utile_percentuale = 0
                            .utile_rigo = 0
                        End If
                        If .importo_netto > 0 And .importo_netto_acquisto = 0 Then
                            .utile_percentuale = 0
                            .utile_rigo = 0
                        End If
                        If .importo_netto = 0 And .importo_netto_acquisto > 0 Then
                            .utile_percentuale = 0
                            .utile_rigo = 0
                        End If
                        ' ean holds the price-list name from the orders database. The known names
                        ' map to L and L1 to L5, and any other name maps to OP, or to "<>" when
                        ' the margin percentage is negative. No database match at all also gives
                        ' "<>".
                        If ean <> "" Then
                            Select Case ean
                                Case "LISTINO NORMALE"
                                    .note_rigo = "L"
                                Case "LISTINO 1"
                                    .note_rigo = "L1"
                                Case "LISTINO 2"
                                    .note_rigo = "L2"
                                Case "LISTINO 3"
                                    .note_rigo = "L3"
                                Case "LISTINO 4"
                                    .note_rigo = "L4"
                                Case "LISTINO 5"
                                    .note_rigo = "L5"
                                Case Else
                                    .note_rigo = "OP"
                                    If .utile_percentuale < 0 Then
                                        .note_rigo = "<>"
                                    End If
                            End Select
                        Else
                            .note_rigo = "<>"
                        End If
                    End With
                    DataGridView1.Rows.Add(New Object() {"", righe_ordine.codice_articolo, "", righe_ordine.codice_lotto, righe_ordine.fk_lotto_confezionato, righe_ordine.descrizione_imballo, righe_ordine.fk_imballo, righe_ordine.descrizione_recipiente, righe_ordine.fk_recipiente, righe_ordine.descrizione_articolo, righe_ordine.um, righe_ordine.fk_articolo, righe_ordine.fkregistro, righe_ordine.annata, righe_ordine.pedane, righe_ordine.colli1, righe_ordine.colli, righe_ordine.peso_lordo, righe_ordine.peso_netto, righe_ordine.prezzo_netto, righe_ordine.prezzo_ivato, righe_ordine.sconto, righe_ordine.importo_netto, righe_ordine.codice_iva, righe_ordine.fk_iva, righe_ordine.iva, righe_ordine.descrizione_iva, righe_ordine.imposta, righe_ordine.note, righe_ordine.codice_nomeclatore, righe_ordine.fk_nomeclatore, righe_ordine.conteggio_acolli, righe_ordine.prezzo_acquisto, righe_ordine.prezzo_ordine, righe_ordine.utile_rigo, righe_ordine.utile_percentuale, righe_ordine.note_rigo, righe_ordine.importo_netto_acquisto, righe_ordine.peso_netto_cassetta, righe_ordine.peso_lordo_cassetta, righe_ordine.posizione, righe_ordine.targa, righe_ordine.testata_ddt, righe_ordine.rigo_ddt, righe_ordine.anno_ddt, righe_ordine.id_lotto_recipiente, "", righe_ordine.fk_pedana, righe_ordine.descrizione_pedana})
                End If
            Next

            ' VAT totals are recalculated once, after every file row has been added and before the
            ' missing-articles check.
            conteggio_iva(False)

            ' This second query returns every row of the order. Each one is compared with the
            ' codes now present in grid column 1.
            Dim qry As String = "SELECT * FROM testata INNER JOIN righe ON testata.id=righe.fktestata WHERE numero=?"
            Dim cmd As New OleDbCommand(qry, cn)
            cmd.Parameters.AddWithValue("@numero", ToolStriptxtriford.Text)
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            If dr.HasRows = True Then

                ' Before any missing codes are listed, an entry with an empty codice and the order
                ' reference as description is stored against the current header id and year. It is
                ' written only when the order has rows in the orders database.
                Dim info_mancanti As New tabella_articoli_mancanti
                Dim manager_info_mancanti As New manager_tabella_articoli_mancanti(stringa_di_connesione)

                With info_mancanti
                    .fktestata = info_testata.id_testata
                    .anno = info_testata.anno
                    .codice = ""
                    .descrizione = "Riferimento ordine n. " & ToolStriptxtriford.Text
                End With
                manager_info_mancanti.inserimento_record(info_mancanti)

                Dim trovato As Boolean = False
                ' For each order row, every grid row is scanned, and trovato is set when its
                ' column 1 value equals the order's codice. trovato is reset after each order row
                ' so that one match does not carry over to the next.
                While dr.Read
                    For index = 0 To DataGridView1.RowCount - 1
                        If dr.Item("codice") = Me.DataGridView1.Item(1, index).Value Then
                            trovato = True
                        End If
                    Next
                    If trovato = False Then


                        ' Each unmatched code is saved with its description from the orders
                        ' database and linked to the same header id and year as the reference
                        ' entry.
                        Dim info_mancanti_250 As New tabella_articoli_mancanti
                        Dim manager_info_mancanti_250 As New manager_tabella_articoli_mancanti(stringa_di_connesione)

                        With info_mancanti_250
                            .fktestata = info_testata.id_testata
                            .anno = info_testata.anno
                            .codice = dr.Item("codice").ToString
                            .descrizione = dr.Item("descrizione").ToString
                        End With
                        manager_info_mancanti_250.inserimento_record(info_mancanti_250)
                    End If
                    trovato = False
                End While

            End If
            dr.Close()
            dr = Nothing

            ' The connection is closed only after the missing-articles query, because that query
            ' and the price lookups share it.
            cn.Close()
            cn = Nothing


            ' Reloading reads the stored entries back for this header and year, so the
            ' missing-articles grid shows what was just inserted.
            carica_articoli_manacanti()

        End If
    End Sub

    ''' <summary>
    ''' Each row is first reset to white so that a changed code does not keep its old colour. Column
    ''' 36 holds note_rigo, and each of the codes L, OP, L1 to L5 and "&lt;&gt;" gets its own
    ''' colour; any other value leaves the row white.
    ''' </summary>
    Private Sub ricarica_per_colore()
        For index = 0 To DataGridView1.RowCount - 1
            DataGridView1.Rows.Item(index).DefaultCellStyle.BackColor = Color.White
            If DataGridView1.Item(36, index).Value <> "" Then
                Dim var As Object = DataGridView1.Item(36, index).Value
                If var = "L" Then
                    DataGridView1.Rows.Item(index).DefaultCellStyle.BackColor = Color.PeachPuff
                Else
                    If var = "OP" Then
                        DataGridView1.Rows.Item(index).DefaultCellStyle.BackColor = Color.LightGreen
                    Else
                        If var = "L1" Then
                            DataGridView1.Rows.Item(index).DefaultCellStyle.BackColor = Color.PaleTurquoise
                        Else
                            If var = "L2" Then
                                DataGridView1.Rows.Item(index).DefaultCellStyle.BackColor = Color.LightSteelBlue
                            Else
                                If var = "L3" Then
                                    DataGridView1.Rows.Item(index).DefaultCellStyle.BackColor = Color.Thistle
                                Else
                                    If var = "L4" Then
                                        DataGridView1.Rows.Item(index).DefaultCellStyle.BackColor = Color.MediumAquamarine
                                    Else
                                        If var = "L5" Then
                                            DataGridView1.Rows.Item(index).DefaultCellStyle.BackColor = Color.Aquamarine
                                        Else
                                            If var = "<>" Then
                                                DataGridView1.Rows.Item(index).DefaultCellStyle.BackColor = Color.IndianRed
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears the missing-articles grid, fetches the entries filtered by the current header id and
    ''' year, and shows the code and description of each. The list is also kept in
    ''' stampa_articoli_mancanti. When the manager returns Nothing, the grid stays empty and that
    ''' field keeps its previous value.
    ''' </summary>
    Private Sub carica_articoli_manacanti()
        datagridarticolimancanti.Rows.Clear()
        Dim lista_mancanti As New List(Of tabella_articoli_mancanti)
        Dim info_mancanti As New tabella_articoli_mancanti
        Dim manager_info_mancanti As New manager_tabella_articoli_mancanti(stringa_di_connesione)
        With info_mancanti
            .fktestata = info_testata.id_testata
            .anno = info_testata.anno
        End With
        lista_mancanti = manager_info_mancanti.elenco_record(info_mancanti)
        If Not IsNothing(lista_mancanti) Then
            For index = 0 To lista_mancanti.Count - 1
                datagridarticolimancanti.Rows.Add(New Object() {lista_mancanti(index).codice, lista_mancanti(index).descrizione})

            Next
            stampa_articoli_mancanti = lista_mancanti
        End If
    End Sub
End Class
