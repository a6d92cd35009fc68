' Part of a warehouse-movement form that keeps the load record (info_magazzino_carico) and the
' unload record (info_magazzino_scarico) in step as the user picks a land parcel, a document type
' or a client: each pick is written to both. A toolbar button asks for copies and a tare, stores
' the tare in the shared tara field and prints labels through the PrintDocument p, whose PrintPage
' handler reads that tare and the lot text box. carica_parametri_recipienti reloads the container
' grid for the chosen warehouse and stock date and refills the three SIAN/cultivar combos. The
' combo and origin handlers then write the chosen ids into the shared info and info_articoli
' objects.
Imports iTextSharp
Imports iTextSharp.text.pdf


Imports System.Math
Partial Public Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    'NON USARE PER IL MODIFICA: TI TROVERAI ESCLUSO SEMPRE IL RECIPIENTE CARICO IN QUANTO CALCOLA LA GIACENZA MINORE DI 1 E LO ELIMINA. PER IL SALVATAGGIO USARE LE 
    'VARIABILI INFO_MAGAZZINO_SCARICO E CARICO
    Private WithEvents p As Printing.PrintDocument


    Private Sub btncercafd_Click(sender As Object, e As EventArgs) Handles btncercafd.Click
        ' Any failure, including an empty grid in the picker dialog, ends up in the message box
        ' below rather than leaving the form half-updated.
        Try

            ' Parcels are listed per customer record, so without a customer on the load record the
            ' button does nothing.
            If info_magazzino_carico.fk_anagrafica > 0 Then
                Dim fondi As New view_fondi(info_magazzino_carico.fk_anagrafica)
                If fondi.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim manager As New ixtelio.manager_tabella_fondi(stringa_di_connesione)
                    Dim info As New ixtelio.tabella_fondi
                    ' Column 0 of the picker's current row holds the parcel id; the full record is
                    ' then reloaded using both the id and the customer.
                    info.id_terreno = fondi.dtgrid(0, fondi.dtgrid.CurrentCell.RowIndex).Value
                    info.fkanagrafica = info_magazzino_carico.fk_anagrafica
                    info = manager.dettagli_record(info)
                    If Not IsNothing(info) Then
                        ' Both movement records receive the same parcel and sheet/parcel reference
                        ' so the load and unload sides never disagree.
                        info_magazzino_carico.fkfondo = info.id_terreno
                        info_magazzino_carico.particella = info.particella
                        info_magazzino_scarico.fkfondo = info.id_terreno
                        info_magazzino_scarico.particella = info.particella
                        txtdsfd.Text = info.descrizione_fondo
                        ' The sheet/parcel reference goes on a second line of the multi-line
                        ' description only when it is not empty.
                        If Not info.particella = "" Then txtdsfd.Text = txtdsfd.Text & vbCrLf & "Foglio/Particella: " & info.particella
                    End If
                End If
                ' The dialog is closed and released whether the user confirmed or cancelled.
                fondi.Close()
                fondi = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore")
        End Try
    End Sub

    Private Sub btncercatipodoc_Click(sender As Object, e As EventArgs) Handles btncercatipodoc.Click
        ' Resets the document type on both movement records and clears its display text, so
        ' neither record keeps the previous id.
        info_magazzino_carico.fk_tipodocumento = 0
        info_magazzino_scarico.fk_tipodocumento = 0
        txttipodoc.Text = ""
    End Sub

    Private Sub txttipodoc_GotFocus(sender As Object, e As EventArgs) Handles txttipodoc.GotFocus
        ' Bisque while focused and WhiteSmoke on leave mark the active field; txtdsfd follows the
        ' same pattern.
        txttipodoc.BackColor = Color.Bisque
    End Sub

    Private Sub txttipodoc_KeyDown(sender As Object, e As KeyEventArgs) Handles txttipodoc.KeyDown
        ' The Clear key empties only the displayed text; the stored document type ids are reset by
        ' btncercatipodoc.
        If e.KeyCode = Keys.Clear Then
            txttipodoc.Text = ""
        End If
        ' Enter moves on to the price field, giving keyboard-only entry order.
        If e.KeyCode = Keys.Return Then
            txtprezzo.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            Try
                Dim lista As New view_lista_tipodoc
                ' The CurrentCell check avoids reading a row when the list was confirmed with
                ' nothing selected.
                If lista.ShowDialog = Windows.Forms.DialogResult.OK AndAlso lista.dtgrid.CurrentCell IsNot Nothing Then
                    ' Column 0 of the chosen row is the document type id and column 1 its
                    ' description; the id is copied to both movement records.
                    info_magazzino_carico.fk_tipodocumento = lista.dtgrid(0, lista.dtgrid.CurrentCell.RowIndex).Value
                    txttipodoc.Text = lista.dtgrid(1, lista.dtgrid.CurrentCell.RowIndex).Value
                    info_magazzino_scarico.fk_tipodocumento = lista.dtgrid(0, lista.dtgrid.CurrentCell.RowIndex).Value
                    txttipodoc.Text = lista.dtgrid(1, lista.dtgrid.CurrentCell.RowIndex).Value


                End If
                lista.Close()
                lista = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore")
            End Try
        End If

    End Sub


    Private Sub txttipodoc_LostFocus(sender As Object, e As EventArgs) Handles txttipodoc.LostFocus
        txttipodoc.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtdsfd_GotFocus(sender As Object, e As EventArgs) Handles txtdsfd.GotFocus
        txtdsfd.BackColor = Color.Bisque
    End Sub

    Private Sub txtdsfd_KeyDown(sender As Object, e As KeyEventArgs) Handles txtdsfd.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Enter from the parcel description jumps to the client field.
            txtcomm.Focus()
        End If
    End Sub

    Private Sub txtdsfd_LostFocus(sender As Object, e As EventArgs) Handles txtdsfd.LostFocus
        txtdsfd.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            ' Labels go only to the printer named in the settings; with no name set the user is
            ' told and nothing is asked.
            If Not My.Settings.nome_etichettatrice = "" Then
                Dim n_etichette As Integer
                ' A blank (Cancel) or non-numeric answer ends the click quietly and nothing is
                ' printed. An answer of 0 still asks the tare questions but prints nothing.
                Dim copie As String = InputBox("Quante copie vuoi stampare", "Copie", "")
                If Not IsNumeric(copie) Then Exit Sub
                ' Implicit conversion to Integer rounds, so an answer such as 2.5 gives 2 copies
                ' (round-half-to-even) and 3.7 gives 4.
                n_etichette = copie
                Dim msg As Integer = MsgBox("Vuoi confermare la tara di 700 gr?", vbYesNo, "Conferma")
                ' Yes keeps the 700 g default tare.
                If msg = vbYes Then
                    ' The tare must be stored before Print is called, because the PrintPage
                    ' handler reads the shared tara field while drawing.
                    tara = 700
                Else
                    Dim valore_tara As String
                    valore_tara = InputBox("Inserisci tara cassette gr.", "Tara cassette", "")
                    If IsNumeric(valore_tara) Then
                        tara = valore_tara
                    Else
                        ' A non-numeric tare is not rejected; the label then reads "TARA: Gr. 0".
                        tara = 0
                    End If
                End If
                If n_etichette > 0 Then
                    ' A fresh PrintDocument is created for each print; because p is declared
                    ' WithEvents, assigning it re-attaches p_PrintPage1 automatically.
                    p = New Printing.PrintDocument()
                    p.PrinterSettings.PrinterName = My.Settings.nome_etichettatrice
                    ' The copy count is passed to the printer settings, so the page handler draws
                    ' a single label and the printer repeats it.
                    p.PrinterSettings.Copies = n_etichette
                    p.Print()
                End If
            Else
                MsgBox("Specificare una etichettatrice", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore")
        End Try
    End Sub

    Private Sub p_PrintPage1(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles p.PrintPage
        ' With millimetre page units the margin, top and line-spacing settings are all read as
        ' millimetres, while the font size stays in points.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        Dim margin_left As Single = My.Settings.margine_sx_etichettatrice
        Dim margin_top As Single = My.Settings.top_etichettatrice
        Dim brush As New SolidBrush(Color.Black)
        Dim font_stampa As New Font("MS Sans Serif", My.Settings.dimfont_etichettatrice, FontStyle.Bold)
        Dim info_articolo As New ixtelio.tabella_articoli
        ' The article and company records are reloaded on every printed page, so label text
        ' reflects the database at print time, not when the form opened.
        info_articolo.id_prodotto = info_magazzino_carico.fk_articolo
        Dim manager_articoli As New ixtelio.manager_tabella_articoli(stringa_di_connesione)
        info_articolo = manager_articoli.dettagli_record(info_articolo)
        Dim info_azienda As New ixtelio.tabella_azienda
        info_azienda.id_azienda = 1
        Dim manager_azienda As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
        info_azienda = manager_azienda.dettagli_record(info_azienda)
        e.Graphics.DrawString("PROD.: " & info_articolo.descrizione, font_stampa, brush, margin_left, margin_top)
        ' Each text line moves the next one down by the configured line spacing; for example a top
        ' of 2 and spacing of 4 puts the third line at 10 mm.
        margin_top = margin_top + My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString("VAR.: " & info_articolo.descrizione_cultivar, font_stampa, brush, margin_left, margin_top)
        margin_top = margin_top + My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString(info_articolo.descrizione_origine_sian, font_stampa, brush, margin_left, margin_top)
        margin_top = margin_top + My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString(info_articolo.descrizione_categoria_sian, font_stampa, brush, margin_left, margin_top)
        margin_top = margin_top + My.Settings.interlinea_etichettatrice
        ' The tare shown is the value chosen in the print dialog, whether the 700 g default, a
        ' typed value or 0.
        e.Graphics.DrawString("TARA: Gr. " & tara & " ±15%", font_stampa, brush, margin_left, margin_top)
        margin_top = margin_top + My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString("LOT.: " & txtlottocar.Text, font_stampa, brush, margin_left, margin_top)
        'VISUALIZZO IL BARCODE DEL LOTTO
        margin_top = margin_top + My.Settings.interlinea_etichettatrice
        e.Graphics.DrawString(info_azienda.bndo.ToString, font_stampa, brush, margin_left, margin_top)
        ' The Code 128 barcode of the lot is drawn only when the company record enables lot
        ' barcodes; it starts one line below the previous text.
        If info_azienda.visualizza_barcode_lotti = True Then
            margin_top = margin_top + My.Settings.interlinea_etichettatrice
            Dim objBarcode As New iTextSharp.text.pdf.Barcode128

            ' The checksum is both computed into the barcode and shown in its human-readable text.
            objBarcode.ChecksumText = True
            objBarcode.GenerateChecksum = True
            objBarcode.Code = txtlottocar.Text
            Dim drawing As Image
            ' The barcode is rendered to an image, encoded as PNG bytes and read back into a GDI+
            ' Image so the print Graphics can draw it.
            drawing = Image.FromStream(New IO.MemoryStream(objBarcode.CreateDrawingImage(Color.Black, Color.White).Encode(SkiaSharp.SKEncodedImageFormat.Png, 100).ToArray()))
            e.Graphics.DrawImage(drawing, margin_left, margin_top)
            ' The image, font and brush are disposed here because a new set is created for every
            ' page printed.
            drawing.Dispose()
        End If
        font_stampa.Dispose()
        brush.Dispose()
    End Sub
    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' Converts the unload quantity into the load quantity only while the load panel is visible
        ' and the value is positive.
        If piccarico.Visible = True Then
            If IsNumeric(txtqtascarico.Text) Then
                If txtqtascarico.Text > 0 Then
                    Dim convers As Integer
                    ' Division result is rounded into an Integer: an unload of 100 gives 100 /
                    ' 0.916 = 109.17, shown as 109.
                    convers = txtqtascarico.Text / 0.916
                    txtqtacarico.Text = convers
                End If
            End If
        End If
    End Sub

    Private Sub LinkLabel6_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        ' Inverse of LinkLabel5 and not tied to the load panel being visible: a load of 100 gives
        ' 100 * 0.916 = 91.6, stored as 92.
        If IsNumeric(txtqtacarico.Text) Then
            If txtqtacarico.Text > 0 Then
                Dim convers As Integer
                convers = txtqtacarico.Text * 0.916
                txtqtascarico.Text = convers
            End If
        End If
    End Sub

    Private Sub btnannullacomm_Click(sender As Object, e As EventArgs) Handles btnannullacomm.Click
        ' Clears the client on both movement records together with its display text.
        info_magazzino_carico.fkcommittente = 0
        info_magazzino_scarico.fkcommittente = 0
        txtcomm.Text = ""
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click

        ' Opens the container list for the warehouse held in idmagazzino_per_visione_recipienti,
        ' with the combo's text passed along.
        Dim magazzino As New view_lista_recipienti(idmagazzino_per_visione_recipienti, cmbmagazzino.Text)
        Dim azienda As New ixtelio.tabella_azienda
        azienda.id_azienda = 1
        Dim managerazienda As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
        azienda = managerazienda.dettagli_record(azienda)
        managerazienda = Nothing
        ' The dialog's checkbox is preset from the company record with id 1, the same record used
        ' for label and decimal settings.
        magazzino.CheckBox1.Checked = azienda.lavora_lotti_recipiente
        azienda = Nothing
        magazzino.ShowDialog()
    End Sub

    Private Sub LinkLabel7_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel7.LinkClicked
        Try
            Dim calendario As New view_calendario
            If calendario.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The chosen date becomes the stock date used by the reload below; a failure here
                ' is ignored silently and the grid keeps its previous content.
                TextBox3.Text = calendario.dataselezionata
                carica_parametri_recipienti()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub carica_categorie_sian()
        Try
            ' The combo is cleared first, so a null list or an exception leaves it empty instead
            ' of holding stale entries.
            cmbcatsian.Items.Clear()
            Dim manager As New ixtelio.manager_tabella_categoria_sian(stringa_di_connesione)
            Dim dt As New List(Of ixtelio.tabella_categorie_sian)
            dt = manager.elenco_record
            If Not IsNothing(dt) Then
                ' Items are anonymous objects: DisplayMember shows the description while the id is
                ' read later through the late-bound value property.
                cmbcatsian.DisplayMember = "descrizione_categoria"
                ' A blank entry with value 0 is always first, letting the user select no category.
                cmbcatsian.Items.Add(New With {.descrizione_categoria = "", .value = 0})
                For i As Integer = 0 To dt.Count - 1
                    cmbcatsian.Items.Add(New With {.descrizione_categoria = dt(i).descrizione_categoria, .value = dt(i).id_categoria})
                Next
            Else

            End If
        Catch ex As Exception
            cmbcatsian.Items.Clear()
        End Try
    End Sub
    Private Sub carica_origine_sian()
        Try
            ' Same pattern as the category combo: cleared, then a blank value-0 entry followed by
            ' one entry per origin.
            cmborsian.Items.Clear()
            Dim manager As New ixtelio.manager_tabella_origine_sian(stringa_di_connesione)
            Dim dt As New List(Of ixtelio.tabella_origine_sian)
            dt = manager.elenco_record
            If Not IsNothing(dt) Then
                cmborsian.DisplayMember = "descrizione_origine"
                cmborsian.Items.Add(New With {.descrizione_origine = "", .value = 0})
                For i As Integer = 0 To dt.Count - 1
                    cmborsian.Items.Add(New With {.descrizione_origine = dt(i).descrizione_origine, .value = dt(i).id_origine})
                Next
            Else

            End If
        Catch ex As Exception
            cmborsian.Items.Clear()
        End Try
    End Sub
    Private Sub carica_cultivar()
        Try
            ' Same pattern again for cultivars: cleared, a blank value-0 entry, then one entry per
            ' cultivar.
            cmbcultivar.Items.Clear()
            Dim manager As New ixtelio.manager_tabella_cultivar(stringa_di_connesione)
            Dim dt As New List(Of ixtelio.tabella_cultivar)
            dt = manager.elenco_record
            If Not IsNothing(dt) Then
                cmbcultivar.DisplayMember = "descrizione_cultivar"
                cmbcultivar.Items.Add(New With {.descrizione_cultivar = "", .value = 0})
                For i As Integer = 0 To dt.Count - 1
                    cmbcultivar.Items.Add(New With {.descrizione_cultivar = dt(i).descrizione_cultivar, .value = dt(i).id_cultivar})
                Next
            Else

            End If
        Catch ex As Exception
            cmbcultivar.Items.Clear()
        End Try
    End Sub


    Private Sub carica_parametri_recipienti()
        ' Both grids are emptied first so repeated reloads, such as after a date change, do not
        ' append duplicate rows.
        dtgridmovimenti.Rows.Clear()
        dtgrid1.Rows.Clear()
        TextBox4.Text = cmbmagazzino.Text
        ' The form font is rebuilt from the configured size on every reload, keeping the family
        ' but changing the size.
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        Me.Cursor = Cursors.WaitCursor
        Dim azienda As New ixtelio.tabella_azienda
        azienda.id_azienda = 1

        Dim managerazienda As New ixtelio.manager_tabella_azienda(stringa_di_connesione)
        azienda = managerazienda.dettagli_record(azienda)
        ' Capacity, availability and stock columns use the company's quantity decimals, e.g. 2
        ' gives format "N2" and shows 1234.5 as 1,234.50.
        dtgrid1.Columns(5).DefaultCellStyle.Format() = "N" & azienda.decimali_qta
        dtgrid1.Columns(6).DefaultCellStyle.Format() = "N" & azienda.decimali_qta
        dtgrid1.Columns(8).DefaultCellStyle.Format() = "N" & azienda.decimali_qta
        ' The decimal count is also kept in decusati for use outside this method.
        decusati = azienda.decimali_qta

        ' DoEvents lets the wait cursor and cleared grids repaint before the database query blocks
        ' the UI thread.
        Application.DoEvents()
        Dim manager As New ixtelio.manager_tabella_recipienti(stringa_di_connesione)
        Dim dt As New List(Of ixtelio.tabella_recipienti)
        Dim info As New ixtelio.tabella_recipienti
        ' The load warehouse is preferred; the unload warehouse is used only when the load one is
        ' not set (0 or less).
        If info_magazzino_carico.fk_magazzino > 0 Then
            info.fk_magazzino = info_magazzino_carico.fk_magazzino
        Else
            info.fk_magazzino = info_magazzino_scarico.fk_magazzino
        End If
        ' The stock date comes from TextBox3 as text, the same box set by the calendar link.
        info.data_giacenza = TextBox3.Text

        dt = manager.elenco_record(info)
        Dim somma As Double
        If Not IsNothing(dt) Then
            ' Rows are ordered by the comparison method proprietà before being added to the grid.
            dt.Sort(AddressOf proprietà)
            For i As Integer = 0 To dt.Count - 1
                ' Each row holds 13 values in column order: the id first, an empty string and a 0
                ' for columns 10 and 11, and the article id last.
                dtgrid1.Rows.Add(dt(i).id_recipiente, dt(i).codice_recipiente, dt(i).descrizione_articolo, dt(i).descrizione_cultivar, dt(i).annata, dt(i).capacita, dt(i).disponibilità, dt(i).data_ultima_operazione, dt(i).giacenza, dt(i).um, "", 0, dt(i).fk_articolo)
                somma = somma + dt(i).giacenza
            Next
        Else
            somma = 0
        End If
        manager = Nothing
        dt = Nothing
        ' The SIAN category, SIAN origin and cultivar combos are refilled on every reload, after
        ' the grid is filled.
        carica_categorie_sian()
        carica_origine_sian()
        carica_cultivar()

        With dtgrid1
            ' Column widths are proportional fill weights from the settings; column 0, the id, is
            ' not resized here.
            .Columns(1).FillWeight = My.Settings.clrec_rec
            .Columns(2).FillWeight = My.Settings.clarticolo_rec
            .Columns(3).FillWeight = My.Settings.cltipologia_rec
            .Columns(4).FillWeight = My.Settings.clannata_rec
            .Columns(5).FillWeight = My.Settings.clcapacita_rec
            .Columns(6).FillWeight = My.Settings.cldisp_rec
            .Columns(7).FillWeight = My.Settings.cluop_rec
            .Columns(8).FillWeight = My.Settings.clgiac_rec
            .Columns(9).FillWeight = My.Settings.clum_rec
            .Columns(10).FillWeight = My.Settings.clerrore_rec
            .Columns(11).FillWeight = My.Settings.clpos_rec
        End With
        Me.Cursor = Cursors.Default

        chkvismovimenti.Checked = My.Settings.visualizza_movimenti_rec
        ' The movements grid is shown or hidden according to the same setting used for the
        ' checkbox above.
        If My.Settings.visualizza_movimenti_rec = True Then
            dtgridmovimenti.Visible = True
        Else
            dtgridmovimenti.Visible = False
        End If
        chkgiac.Checked = My.Settings.visualizza_giacenza_movimenti_rec

        ' The setting is a number of days back: 30 shows 30 in TextBox2 and sets the start date to
        ' today minus 30 days; a non-numeric value falls back to 0 and today.
        If IsNumeric(My.Settings.visualizza_movimenti_dal) Then
            TextBox2.Text = My.Settings.visualizza_movimenti_dal
            Dim data_e_ora_predente As DateTime = DateTime.Today.AddDays(-My.Settings.visualizza_movimenti_dal)
            txtdal.Text = data_e_ora_predente
        Else
            TextBox2.Text = 0
            txtdal.Text = DateTime.Today
        End If
    End Sub

    Private Sub cmbcatsian_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcatsian.SelectedIndexChanged

    End Sub

    Private Sub cmbcatsian_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbcatsian.SelectionChangeCommitted
        ' The committed item's value is the category id, or 0 for the blank entry.
        info.fk_categoria_sian = cmbcatsian.SelectedItem.value
    End Sub

    Private Sub cmborsian_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmborsian.SelectedIndexChanged

    End Sub

    Private Sub cmborsian_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmborsian.SelectionChangeCommitted
        ' The origin id is written to both info and info_articoli; btnorspec reads it back from
        ' info_articoli.
        info.fk_origine_sian = cmborsian.SelectedItem.value
        info_articoli.fk_origine_sian = cmborsian.SelectedItem.Value
        ' Specific-origin rows are cleared so none picked under the previous origin remain.
        dtgriorspsian.Rows.Clear()
    End Sub

    Private Sub btnorspec_Click(sender As Object, e As EventArgs) Handles btnorspec.Click
        Try

            Dim tabella_origine_specifica As New ixtelio.tabella_origine_sian
            ' The origin currently set on info_articoli decides whether a specific origin may be
            ' added.
            tabella_origine_specifica.id_origine = info_articoli.fk_origine_sian
            Dim manager_origine_specifica As New ixtelio.manager_tabella_origine_sian(stringa_di_connesione)

            tabella_origine_specifica = manager_origine_specifica.dettagli_record(tabella_origine_specifica)

            If Not IsNothing(tabella_origine_specifica) Then
                ' The picker opens only when the origin record exists and its
                ' carica_origine_specifica flag is set; otherwise the click does nothing.
                If tabella_origine_specifica.carica_origine_specifica = False Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
            Dim lista As New view_lista_origine_specifica_sian
            If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Adds the chosen specific origin as a two-column row, column 0 and column 1
                ' copied from the picker's current row; repeated picks add further rows, and any
                ' error is ignored silently.
                dtgriorspsian.Rows.Add(lista.dtgriorspsian(0, lista.dtgriorspsian.CurrentCell.RowIndex).Value, lista.dtgriorspsian(1, lista.dtgriorspsian.CurrentCell.RowIndex).Value)
            End If
            lista.Close()
            lista = Nothing
        Catch ex As Exception

        End Try
    End Sub


    Private Sub chklavorazione_CheckedChanged(sender As Object, e As EventArgs) Handles chklavorazione.CheckedChanged

    End Sub

    ''' <summary>
    ''' Handled on Click rather than CheckedChanged, so only a user toggle enables or disables the
    ''' five processing options, not a value set in code.
    ''' </summary>
    Private Sub chklavorazione_Click(sender As Object, e As EventArgs) Handles chklavorazione.Click
        If chklavorazione.Checked = True Then
            chkef.Enabled = True
            chkprimasprem.Enabled = True
            chkbio.Enabled = True
            chkct.Enabled = True
            chkincv.Enabled = True
        Else
            ' Unchecking also clears all five options, so none stays set while its checkbox is
            ' disabled.
            chkef.Enabled = False
            chkprimasprem.Enabled = False
            chkbio.Enabled = False
            chkct.Enabled = False
            chkincv.Enabled = False
            chkef.Checked = False
            chkprimasprem.Checked = False
            chkbio.Checked = False
            chkct.Checked = False
            chkincv.Checked = False
        End If
    End Sub

    Private Sub cmbcultivar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcultivar.SelectedIndexChanged

    End Sub

    Private Sub cmbcultivar_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbcultivar.SelectionChangeCommitted
        ' Stores the cultivar id of the committed item, 0 for the blank entry, on the shared info
        ' object.
        info.fk_cultivar = cmbcultivar.SelectedItem.value
    End Sub


End Class
