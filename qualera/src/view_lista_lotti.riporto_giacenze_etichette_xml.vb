' Lists lots in a grid and acts on them. It can carry positive stock into the current financial
' year as a paired unload and load warehouse movement, delete a lot, print a lot list or labels,
' and export selected lots to XML. It also keeps filter choices (product, packaging, vintage,
' register) on info1. Handlers share fixed grid columns: 0 lot id, 5 vintage, 8 stock, 9 unit, 11
' article id, 12 lot code. Label printing is two-step: the menu handler stores stampalotto, idart
' and tara and calls Print on p, and the PrintPage handler reads those values back to draw each
' label.
Imports ixtelio
Imports System.Data.OleDb

Partial Public Class view_lista_lotti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so p_PrintPage1 is bound through Handles; the label handler assigns a
    ''' fresh instance before each print, and WithEvents moves the handler onto it.
    ''' </summary>
    Dim WithEvents p As Drawing.Printing.PrintDocument
    ''' <summary>
    ''' For every grid row with positive stock, writes two movements against the default warehouse:
    ''' an unload of the column 8 quantity in the year of txtdtop, then a load of the same quantity
    ''' on 1 January of anno_esercizio_incorso. Example: a row showing 120 yields scarico 120 in the
    ''' txtdtop year and carico 120 in the current financial year, so the pair balances.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click

        Dim mobj As New tabella_magazzini
        Dim manager As New manager_tabella_magazzini(stringa_di_connesione)
        ' The default warehouse must exist; its id becomes fk_magazzino on both movements of every
        ' pair.
        mobj = manager.record_predefinito

        If IsNothing(mobj) Then
            MsgBox("Specificare un magazzino", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Errore")
            Exit Sub
        End If
        Dim risp As New Integer
        risp = MsgBox("Sei sicuro di voler riportare le giacenze", MsgBoxStyle.YesNo, "Conferma")
        ' Only an explicit Yes carries the stock over; any other answer leaves the movements untouched.
        If risp = MsgBoxResult.Yes Then
            Dim movmanager As New manager_tabella_movimenti_magazzino(stringa_di_connesione)

            Cursor = Cursors.WaitCursor
            Dim dtoperazione As New Date
            ' The text is converted implicitly to a Date; text that is not a date throws here,
            ' before any movement is written.
            dtoperazione = txtdtop.Text

            For i As Integer = 0 To dtgrid.Rows.Count - 1
                ' Zero or negative stock rows are skipped, so they produce no movements at all.
                If dtgrid.Item(8, i).Value > 0 Then

                    Dim o As New tabella_movimenti_magazzino
                    o.fk_nomeclatore = 0
                    With o
                        .disattiva_controllo_giacenza_articoli = True
                        .anno = dtoperazione.Year
                        .data_operazione = txtdtop.Text
                        ' Record id and operation number are both requested from the manager per
                        ' year, just before each insert, keyed by the same year as the movement's
                        ' anno.
                        .id_magazzino = movmanager.contatore_record(dtoperazione.Year)
                        .numero_operazioni_sian = 0
                        .numero_operazione = movmanager.contatore_numero_operazione(dtoperazione.Year)
                        .fk_magazzino = mobj.id_magazzino

                        .fk_lotto_confezionato = dtgrid.Item(0, i).Value
                        ' The article id in column 11 drives the lookup below, which copies the
                        ' article's classification fields (category, origin, cultivar, organic,
                        ' cold extraction, register and so on) onto the movement.
                        .fk_articolo() = dtgrid.Item(11, i).Value
                        Dim objart As New tabella_articoli
                        Dim magart As New manager_tabella_articoli(stringa_di_connesione)

                        objart.id_prodotto = .fk_articolo
                        objart = magart.dettagli_record(objart)
                        .fk_categoria_sian = objart.fk_categoria_sian
                        .fk_origine_sian = objart.fk_origine_sian
                        .descrizione_origine_specifica_sian = objart.descrizione_origine_specifica_sian
                        .prima_spremitura = objart.prima_spremitura
                        .estratto_freddo = objart.estratto_a_freddo
                        .biologico = objart.biologico
                        .fk_cultivar = objart.fk_cultivar
                        .conto_terzi = objart.conto_terzi
                        .in_conversione = objart.in_conversione
                        .fk_registro = objart.fkregistro

                        .data_documento = Nothing
                        .annata = dtgrid.Item(5, i).Value
                        .carico = 0
                        ' Unload only: carico stays 0 and scarico takes the row's full stock.
                        .scarico = dtgrid.Item(8, i).Value

                        .um = dtgrid.Item(9, i).Value.ToString
                        .annotazioni = "SCARICO PER RIPORTO GIACENZA"
                        .prezzo_netto = 0
                        .prezzo_ivato = False
                    End With


                    ' The unload goes in the first argument with Nothing in the second; the load
                    ' below uses the mirrored call. Each insert is a separate call, so rows
                    ' handled before a failure keep their movements.
                    movmanager.inserimento_record(o, Nothing)

                    Dim o2 As New tabella_movimenti_magazzino
                    o2.fk_nomeclatore = 0
                    With o2
                        .disattiva_controllo_giacenza_articoli = True
                        .anno = My.Settings.anno_esercizio_incorso
                        ' The date is assembled as a day/month/year string for 1 January of the
                        ' configured year and assigned to data_operazione.
                        .data_operazione = "01/01/" & My.Settings.anno_esercizio_incorso
                        .id_magazzino = movmanager.contatore_record(My.Settings.anno_esercizio_incorso)
                        .numero_operazioni_sian = 0
                        .numero_operazione = movmanager.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
                        .fk_magazzino = mobj.id_magazzino

                        .fk_lotto_confezionato = dtgrid.Item(0, i).Value
                        .fk_articolo() = dtgrid.Item(11, i).Value
                        Dim objart As New tabella_articoli
                        Dim magart As New manager_tabella_articoli(stringa_di_connesione)

                        objart.id_prodotto = .fk_articolo
                        objart = magart.dettagli_record(objart)
                        .fk_categoria_sian = objart.fk_categoria_sian
                        .fk_origine_sian = objart.fk_origine_sian
                        .descrizione_origine_specifica_sian = objart.descrizione_origine_specifica_sian
                        .prima_spremitura = objart.prima_spremitura
                        .estratto_freddo = objart.estratto_a_freddo
                        .biologico = objart.biologico
                        .fk_cultivar = objart.fk_cultivar
                        .conto_terzi = objart.conto_terzi
                        .in_conversione = objart.in_conversione
                        .fk_registro = objart.fkregistro

                        .data_documento = Nothing
                        .annata = dtgrid.Item(5, i).Value
                        ' Same quantity as the unload above, so each row's stock moves across
                        ' years unchanged.
                        .carico = dtgrid.Item(8, i).Value
                        .scarico = 0

                        .um = dtgrid.Item(9, i).Value.ToString
                        .annotazioni = "CARICO RIPORTO GIACENZA"
                        .prezzo_netto = 0
                        .prezzo_ivato = False
                    End With
                    movmanager.inserimento_record(Nothing, o2)
                End If

            Next

            Cursor = Cursors.Default
        End If


    End Sub

    ''' <summary>
    ''' Deletes the lot whose id sits in column 0 of the current row; the grid row is removed only
    ''' when elimina_record returns True, so the grid matches the stored data.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click
        Dim obj As New tabella_lotti
        Dim man As New manager_tabella_lotti(stringa_di_connesione)
        obj.id_lotto_indice = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

        If man.elimina_record(obj) Then
            dtgrid.Rows.Remove(dtgrid.CurrentRow)
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Copies columns 1 to 10 of every row into tabella_lotti objects and passes them, with the
    ''' txtdtop text, to stampa_lotti_conf. An empty grid prints nothing.
    ''' </summary>
    Private Sub ListaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ListaToolStripMenuItem.Click
        Dim elenco As New List(Of tabella_lotti)
        For i As Integer = 0 To dtgrid.Rows.Count - 1
            Dim riga As New tabella_lotti
            With riga


                .data_creazione = dtgrid.Item(1, i).Value
                .codice_lotto = dtgrid.Item(2, i).Value
                .descrizione_articolo = dtgrid.Item(3, i).Value
                .descrizione_cultivar = dtgrid.Item(4, i).Value
                .annata = dtgrid.Item(5, i).Value
                .data_scadenza = dtgrid.Item(6, i).Value
                .data_ultima_operazione = dtgrid.Item(7, i).Value
                .giacenza = dtgrid.Item(8, i).Value
                .um = dtgrid.Item(9, i).Value
                .tipo_errore = dtgrid.Item(10, i).Value




            End With
            elenco.Add(riga)
            riga = Nothing
        Next
        If elenco.Count > 0 Then
            stampa_lotti_conf(elenco, "", txtdtop.Text)
        End If

        elenco = Nothing
    End Sub

    ''' <summary>
    ''' Requires a lot code in column 12 and a non-zero article id in column 11 on the current row.
    ''' Both are stored on the form for the PrintPage handler, which reads them instead of the grid.
    ''' </summary>
    Private Sub EtichetteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EtichetteToolStripMenuItem.Click
        If dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value = "" Then
            MsgBox("Specificare un lotto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Errore")
            Exit Sub
        End If
        stampalotto = dtgrid.Item(12, dtgrid.CurrentCell.RowIndex).Value
        If dtgrid.Item(11, dtgrid.CurrentCell.RowIndex).Value = 0 Then
            MsgBox("Attenzione non è stato specificato l'articolo", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Errore")
            Exit Sub
        End If
        idart = dtgrid.Item(11, dtgrid.CurrentCell.RowIndex).Value
        If My.Settings.nome_etichettatrice <> "" Then
            Dim nco As Integer
            ' TryParse leaves nco at 0 for blank, cancelled or non-numeric input, which stops
            ' printing below; the tare question is still asked.
            Integer.TryParse(InputBox("Quante copie vuoi stampare", "Copie"), nco)
            Dim risp As New Integer
            ' Yes keeps a 700 gram tare; otherwise the typed value is used when numeric, and
            ' anything else becomes 0.
            risp = MsgBox("Vuoi confermare la tara di 700 gr?", MsgBoxStyle.YesNo, "Conferma")
            Dim stringtara As String
            If risp = MsgBoxResult.Yes Then
                tara = 700
            Else
                stringtara = InputBox("Inserisci tara cassette gr.", "Tara cassette")
                If IsNumeric(stringtara) Then
                    tara = stringtara
                Else
                    tara = 0
                End If
            End If
            ' Copies go in the printer settings, and each printed page raises PrintPage, which
            ' draws one label.
            If nco > 0 Then
                p = New Drawing.Printing.PrintDocument
                p.PrinterSettings.PrinterName = My.Settings.nome_etichettatrice
                p.PrinterSettings.Copies = nco
                p.Print()

            End If


        Else
            MsgBox("Specificare una etichettatrice", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Errore")
        End If


    End Sub

    ''' <summary>
    ''' Draws the label in millimetres from the configured left margin and top, moving down by
    ''' interlinea_etichettatrice per line. Example: top 5 and spacing 4 put product, variety,
    ''' origin, category, tare, lot and bndo at y 5, 9, 13, 17, 21, 25, 29, and the barcode at 33.
    ''' </summary>
    Private Sub p_PrintPage1(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles p.PrintPage
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        Dim x_pos_art As Single = My.Settings.margine_sx_etichettatrice 'start x position of user input text
        Dim y_pos_art As Single = My.Settings.top_etichettatrice

        Dim b As New SolidBrush(Color.Black)

        Dim fontint As New Font("MS Sans Serif", My.Settings.dimfont_etichettatrice, FontStyle.Bold)
        Dim objart As New tabella_articoli
        objart.id_prodotto = idart
        Dim objmanart As New manager_tabella_articoli(stringa_di_connesione)
        ' The article is reloaded on every page from idart, as set by the label menu handler.
        objart = objmanart.dettagli_record(objart)

        Dim objazsocrec As New tabella_azienda
        ' The company record is always read with id 1; its visualizza_barcode_lotti flag decides
        ' whether the barcode is drawn.
        objazsocrec.id_azienda = 1
        Dim managerazsoc As New manager_tabella_azienda(stringa_di_connesione)
        objazsocrec = managerazsoc.dettagli_record(objazsocrec)


        e.Graphics.DrawString("PROD.: " & objart.descrizione, fontint, b, x_pos_art, y_pos_art)
        y_pos_art += My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString("VAR.: " & objart.descrizione_cultivar, fontint, b, x_pos_art, y_pos_art)
        y_pos_art += My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString(objart.descrizione_origine_sian, fontint, b, x_pos_art, y_pos_art)
        y_pos_art += My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString(objart.descrizione_categoria_sian, fontint, b, x_pos_art, y_pos_art)
        y_pos_art += My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString("TARA: Gr. " & tara & " ±15%", fontint, b, x_pos_art, y_pos_art)
        y_pos_art += My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString("LOT.: " & stampalotto, fontint, b, x_pos_art, y_pos_art)
        y_pos_art += My.Settings.interlinea_etichettatrice

        e.Graphics.DrawString(objazsocrec.bndo.ToString, fontint, b, x_pos_art, y_pos_art)


        If objazsocrec.visualizza_barcode_lotti Then
            y_pos_art += My.Settings.interlinea_etichettatrice
            Dim objbarcode As New iTextSharp.text.pdf.Barcode128
            ' Code 128 of the lot code, with a checksum generated and included in the
            ' human-readable text.
            objbarcode.ChecksumText = True
            objbarcode.GenerateChecksum = True

            Dim barcodeImage As Drawing.Image
            objbarcode.Code = stampalotto
            ' iTextSharp renders a SkiaSharp image, which is encoded to PNG bytes at quality 100
            ' and reloaded as a System.Drawing image so it can be drawn through GDI+ Graphics.
            barcodeImage = Image.FromStream(New IO.MemoryStream(objbarcode.CreateDrawingImage(Color.Black, Color.White).Encode(SkiaSharp.SKEncodedImageFormat.Png, 100).ToArray()))
            e.Graphics.DrawImage(barcodeImage, x_pos_art, y_pos_art)
            barcodeImage.Dispose()
        End If

        ' Font and brush are created per page and released once the page is drawn.
        fontint.Dispose()
        b.Dispose()
    End Sub


    ''' <summary>
    ''' Product picker: on OK, the id in column 0 of the picker's current row is resolved to an
    ''' article, which sets info1.fk_articolo and the shown description. Any exception is reported
    ''' in a message box.
    ''' </summary>
    Private Sub btncercaprodotto_Click(sender As System.Object, e As System.EventArgs) Handles btncercaprodotto.Click
        Try
            Dim view As New view_lista_prodotti_sian
            Dim objdocr As New tabella_articoli
            Dim mandocr As New manager_tabella_articoli(stringa_di_connesione)
            If view.ShowDialog = Windows.Forms.DialogResult.OK Then
                objdocr.id_prodotto = view.dtgrid.Item(0, view.dtgrid.CurrentCell.RowIndex).Value
                objdocr = mandocr.dettagli_record(objdocr)
                info1.fk_articolo() = objdocr.id_prodotto
                cmbprodotti.Text = objdocr.descrizione
                view.Close()
                view = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Errore")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the product filter in both the text and info1, where 0 means no product.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        cmbprodotti.Text = ""
        info1.fk_articolo() = 0
    End Sub

    ''' <summary>
    ''' Packaging picker: on OK it sets info1.fk_imballo and the description. Any exception resets
    ''' the packaging filter to empty instead of showing a message, and focus returns to the search
    ''' box in every case.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Try
            Dim view As New view_lista_imballi(False)

            If view.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim manager_imb As New manager_tabella_imballi(stringa_di_connesione)
                Dim obj As New tabella_imballi
                obj.id_imballo = view.dtgrid.Item(0, view.dtgrid.CurrentCell.RowIndex).Value
                obj = manager_imb.dettagli_record(obj)
                manager_imb = Nothing
                info1.fk_imballo = obj.id_imballo
                txtimballo.Text = obj.descrizione_imballo
                obj = Nothing
            End If
            view.Close()
            view = Nothing


        Catch ex As Exception
            info1.fk_imballo = 0
            txtimballo.Text = ""
        End Try
        txtcerca.Focus()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        info1.fk_imballo = 0
        txtimballo.Text = ""
    End Sub

    ''' <summary>
    ''' The vintage picker stores only the vintage description in txtannata; no id is kept on info1.
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        Try
            Dim view As New view_lista_annate
            If view.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim obj As New tabella_annata
                Dim manager As New manager_tabella_annata(stringa_di_connesione)
                obj.id_annata = view.dtgrid.Item(0, view.dtgrid.CurrentCell.RowIndex).Value
                obj = manager.dettagli_record(obj)
                txtannata.Text = obj.descrizione_annata

            End If
            view.Close()
            view = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Errore")
        End Try
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        txtannata.Text = ""
    End Sub

    ''' <summary>
    ''' Copies the selected entry's value, the register id (0 for the leading blank entry), into
    ''' info1.fk_registro; the property is reached through late binding on SelectedItem.
    ''' </summary>
    Private Sub cmbregistro_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbregistro.SelectedIndexChanged
        info1.fk_registro = cmbregistro.SelectedItem.value
    End Sub

    ''' <summary>
    ''' Rebuilds the register list with a blank entry carrying 0 first, then one entry per register
    ''' pairing its description with id_registro, displayed through the descrizione member. A null
    ''' list or an exception leaves fk_registro at 0.
    ''' </summary>
    Private Sub carica_registro()
        Try
            cmbregistro.Items.Clear()
            Dim objmanreg As New manager_tabella_registro_movimenti(stringa_di_connesione)
            Dim elencoregmov As New List(Of tabella_registro_movimenti)
            elencoregmov = objmanreg.elenco_record

            If Not IsNothing(elencoregmov) Then
                cmbregistro.DisplayMember = "descrizione"
                cmbregistro.Items.Add(New j(Of String, Integer)("", 0))
                For i As Integer = 0 To elencoregmov.Count - 1
                    cmbregistro.Items.Add(New j(Of String, Integer)(elencoregmov.Item(i).descrizione, elencoregmov.Item(i).id_registro))
                Next
            Else
                info1.fk_registro = 0
            End If
        Catch ex As Exception
            cmbregistro.Items.Clear()
            info1.fk_registro = 0
        End Try

    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    ''' <summary>
    ''' Validate commits pending edits before the form closes with OK.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        Validate()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Checking this box clears the other two packaging options. If chkpercolli was checked,
    ''' unchecking it here fires its handler, which clears this box again and rechecks
    ''' chkperimballigenerali.
    ''' </summary>
    Private Sub chkconfz_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkconfz.CheckedChanged
        If chkconfz.Checked Then
            chkperimballigenerali.Checked = False
            chkpercolli.Checked = False
        End If
        txtcerca.Focus()
    End Sub

    Private Sub chkperimballigenerali_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkperimballigenerali.CheckedChanged
        If chkperimballigenerali.Checked = True Then
            chkconfz.Checked = False
        End If

        txtcerca.Focus()
    End Sub

    ''' <summary>
    ''' Any change of this box, checked or unchecked, clears all four other option boxes, each
    ''' firing its own handler.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged
        chkconfz.Checked = False
        chkperimballigenerali.Checked = False
        CheckBox1.Checked = False
        chkpercolli.Checked = False
    End Sub

    ''' <summary>
    ''' Runs on both check and uncheck, and either way forces chkperimballigenerali on and chkconfz
    ''' off.
    ''' </summary>
    Private Sub chkpercolli_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkpercolli.CheckedChanged
        chkconfz.Checked = False
        chkperimballigenerali.Checked = True
        txtcerca.Focus()
    End Sub

    ''' <summary>
    ''' Exports the selected rows' lots to Lotti.xml in a chosen folder. It counts the selected
    ''' rows, asks for confirmation, and reads the matching lotti records into DataSet "dtsetlotti"
    ''' as table "lotti" before writing them. The connection is opened before the folder dialog and
    ''' closed on the fill, cancel and error paths.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Me.Validate()
        Dim numerorighe As Integer = dtgrid.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If numerorighe = 0 Then
            MsgBox("Attenzione non è stato selezionato nessun lotto", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        Dim ris As Integer
        ris = MsgBox("I lotti selezionati sono " & numerorighe & " vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
        If ris = MsgBoxResult.No Then Exit Sub

        Dim connection As New OleDbConnection(stringa_di_connesione)
        connection.Open()
        Try
            Dim fd As New FolderBrowserDialog
            If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim selectstring As String = "SELECT *  FROM lotti WHERE idlotto IN ("
                Dim condizioneid As String = ""
                Dim contastringa As Integer = 0
                ' Builds a comma-separated id list from column 0. Example: selected ids 4, 9 and
                ' 15 give "SELECT *  FROM lotti WHERE idlotto IN ( 4,9,15) ".
                For i As Integer = 0 To numerorighe - 1
                    If contastringa = 0 Then
                        ' CInt makes every list entry an integer; contastringa only marks the
                        ' first entry, so no leading comma is written.
                        condizioneid = CInt(dtgrid.SelectedRows(i).Cells(0).Value)
                    Else
                        condizioneid = condizioneid & "," & CInt(dtgrid.SelectedRows(i).Cells(0).Value)
                    End If
                    contastringa = contastringa + 1
                Next

                selectstring = selectstring & " " & condizioneid & ") "
                Dim command As New OleDbCommand
                command.CommandText = selectstring
                command.Connection = connection
                Dim adapter As New OleDbDataAdapter(command)
                Dim ds As New DataSet("dtsetlotti")
                adapter.Fill(ds, "lotti")
                command = Nothing
                adapter = Nothing

                connection.Close()
                connection = Nothing
                If Not IsNothing(ds) Then
                    Dim nomefile As String = "Lotti"
                    ' The StreamWriter creates Lotti.xml in the chosen folder or overwrites an
                    ' existing one, so each export replaces the previous file.
                    Dim SW As New System.IO.StreamWriter(fd.SelectedPath & "/" & nomefile & ".xml")
                    ds.WriteXml(SW)
                    SW.Close()
                    SW = Nothing
                    ds = Nothing
                End If


                MsgBox("Esportazione termintata con successo", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "DrateZo")
            Else
                connection.Close()
                connection = Nothing
            End If

        Catch ex As Exception
            If connection IsNot Nothing Then connection.Close()
            connection = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub


    ''' <summary>
    ''' Creates a parameter on the command with the given name, type and string value and appends it
    ''' to the command's parameters, so the call order sets the order of the parameters. Errors are
    ''' shown in a message box instead of being raised to the caller.
    ''' </summary>
    Public Sub aggiungi_parametro(ByRef pcommand As OleDbCommand, ByVal pnomeparametro As String, ByVal ptype As OleDbType, ByVal valore As String)
        Try
            Dim aParam As OleDbParameter = pcommand.CreateParameter()
            aParam.ParameterName = pnomeparametro
            aParam.OleDbType = ptype
            aParam.Value = valore
            pcommand.Parameters.Add(aParam)
            aParam = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Parametro anagrafica")
        End Try
    End Sub

    Private Sub ImportaInFormatoXmlDatiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImportaInFormatoXmlDatiToolStripMenuItem.Click

    End Sub
End Class
