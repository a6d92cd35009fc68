' Imports an invoice exported as XML and turns the lots it lists into stock-unload movements for a
' warehouse. Button1_Click reads the file into a DataSet, fills the document date, number and
' customer, and lists each known lot in dtgrid. The user then picks the movement reason, warehouse
' and customer, and ticks rows. btnsalva_Click writes one movement per ticked row. Every handler
' fills the shared infoscar record, which Load creates and btnsalva_Click replaces after each
' save.
Imports System.Data
Imports System.Xml
Imports System.IO

Public Class view_scarica_fattura_danea
    ''' <summary>
    ''' Movement record shared by all handlers: the pickers write its fk_anagrafica, fk_magazzino
    ''' and fk_nomeclatore, and btnsalva_Click adds the per-row fields before each insert.
    ''' </summary>
    Private infoscar As ixtelio.tabella_movimenti_magazzino
    ''' <summary>
    ''' Reads the chosen file with DataSet.ReadXml, which turns the Document and Row elements into
    ''' tables of the same names; only the first Document row is used.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim a As New OpenFileDialog
        If a.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dsimp As New DataSet
            Dim fs As New FileStream(a.FileName, FileMode.Open)
            Dim xmlr As XmlReader
            Dim xmltr As XmlTextReader
            xmltr = New XmlTextReader(fs)
            ' With no resolver, external DTDs or entities named in the file are not fetched while
            ' reading.
            xmltr.XmlResolver = Nothing

            xmlr = xmltr
            Try
                dsimp.ReadXml(xmlr)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
                Exit Sub
            Finally
                ' Finally also runs after the Exit Sub in the Catch, so the file is closed whether
                ' reading succeeds or fails.
                xmlr.Close()
                fs.Close()
            End Try
            Dim tn As DateTime = dsimp.Tables("Document").Rows(0).Item("date")
            txtdatadoc.Text = tn.ToString("dd/MM/yyyy")
            ' The document number is the number and the numbering joined with no separator, e.g.
            ' "15" and "/A" give "15/A".
            txtndoc.Text = dsimp.Tables("Document").Rows(0).Item("number") & dsimp.Tables("Document").Rows(0).Item("numbering")
            txtsoggetto.Text = dsimp.Tables("Document").Rows(0).Item("CustomerName")


            If txtsoggetto.Text <> "" Then
                Dim ls_ana As New List(Of ixtelio.tabella_anagrafica)
                Dim man_ana As New ixtelio.manager_tabella_anagrafica(stringa_di_connesione)
                Dim ana As New ixtelio.tabella_anagrafica
                ana.anno = My.Settings.anno_esercizio_incorso
                ana.denominazione = txtsoggetto.Text
                ' Customers of the current financial year are searched by their exact name.
                ls_ana = man_ana.elenco_record(ana, ixtelio.manager_tabella_anagrafica.cerca_per.denominazione, ixtelio.manager_tabella_anagrafica.voci.copertura, ixtelio.manager_tabella_anagrafica.tipo_anagrafica.solo_clienti)
                If Not IsNothing(ls_ana) Then
                    ' Only a single match is taken; zero or several matches set fk_anagrafica to
                    ' 0, so saving is refused until a customer is picked with btncercaanag.
                    If ls_ana.Count = 1 Then
                        txtcodsogg.Text = ls_ana.Item(0).codice
                        infoscar.fk_anagrafica = ls_ana.Item(0).id_anagrafica
                    Else
                        infoscar.fk_anagrafica = 0
                    End If
                End If

            End If
            For i As Integer = 0 To dsimp.Tables("Row").Rows.Count - 1

                ' Only the first space-separated word of the lot field is used as the lot code.
                Dim strlotto() As String = dsimp.Tables("Row").Rows(i).Item("lot").ToString.Split(New Char() {" "c})
                Dim strdescrizione() As String = dsimp.Tables("Row").Rows(i).Item("Description").ToString.Split(New Char() {" "c})
                Dim qtabot As Double
                ' The last numeric word in the description becomes the per-unit multiplier, e.g.
                ' "Olio 5 lt" gives 5.
                For Each stren As String In strdescrizione
                    If IsNumeric(stren) Then
                        qtabot = CDbl(stren)
                    End If
                Next
                Dim cod_lotto As String = strlotto(0)
                Dim descr As String = ""
                Dim anno As String = ""
                Dim qta As Double
                If IsNumeric(dsimp.Tables("Row").Rows(i).Item("qty")) Then
                    ' Quantity to unload is invoice qty times the multiplier: qty 3 with "Olio 5
                    ' lt" gives 15.
                    qta = dsimp.Tables("Row").Rows(i).Item("qty") * qtabot
                Else
                    qta = 0
                End If

                If cod_lotto <> "" Then
                    Dim ls_lotto As New List(Of ixtelio.tabella_lotti)
                    Dim man_lotto As New ixtelio.manager_tabella_lotti(stringa_di_connesione)
                    Dim lotto As New ixtelio.tabella_lotti

                    lotto.codice_lotto = cod_lotto
                    ' The lot is looked up by its exact code; an unknown code adds no row.
                    lotto = man_lotto.dettagli_record_per_codice_lotto(lotto.codice_lotto)
                    ' An empty result turns the list into Nothing, so the block below is skipped
                    ' and the invoice row adds nothing to the grid.
                    If IsNothing(lotto) Then ls_lotto = Nothing Else ls_lotto.Add(lotto)
                    If Not IsNothing(ls_lotto) Then
                        descr = ls_lotto.Item(0).descrizione_articolo
                        Dim index As Integer = ls_lotto.Item(0).id_lotto_indice
                        anno = ls_lotto.Item(0).annata
                        ' Grid columns: 0 tick box (starts unticked), 1 lot code, 2 article
                        ' description, 3 vintage, 4 quantity, 5 lot index id, 6 article id;
                        ' btnsalva_Click reads columns 0 and 3 to 6 by these positions.
                        dtgrid.Rows.Add(False, cod_lotto, ls_lotto.Item(0).descrizione_articolo, ls_lotto.Item(0).annata, qta, ls_lotto.Item(0).id_lotto_indice, ls_lotto.Item(0).fk_articolo)
                    End If
                    ls_lotto = Nothing
                    man_lotto = Nothing

                End If

            Next
        End If

    End Sub
    ''' <summary>
    ''' Lets the user pick the customer from a list when the name in the invoice matched zero or
    ''' several records; column 0 of the selected row holds the id.
    ''' </summary>
    Private Sub btncercaanag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncercaanag.Click
        Try
            Dim view_l_anag As view_lista_anagrafica = New view_lista_anagrafica
            If view_l_anag.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim man_anag As New ixtelio.manager_tabella_anagrafica(stringa_di_connesione)
                Dim t_anag As New ixtelio.tabella_anagrafica
                t_anag.id_anagrafica = view_l_anag.dtgrid.Item(0, view_l_anag.dtgrid.CurrentCell.RowIndex).Value
                t_anag = man_anag.dettagli_record(t_anag)
                infoscar.fk_anagrafica = t_anag.id_anagrafica
                txtsoggetto.Text = t_anag.denominazione
                txtcodsogg.Text = t_anag.codice
            End If
            view_l_anag.Close()
            view_l_anag = Nothing
        Catch ex As Exception

        End Try
        txtsoggetto.Focus()

    End Sub
    ''' <summary>
    ''' Validates the header, then inserts one movement per ticked grid row, filling the article's
    ''' SIAN attributes and fresh counters for each insert.
    ''' </summary>
    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click
        Try
            Me.Validate()
            ' Checks run in this order and stop at the first failure: reason, operation date,
            ' document date, customer, document number.
            If infoscar.fk_nomeclatore = 0 Then
                MsgBox("Attenzione specificare la causale del tipo di movimento", MsgBoxStyle.Critical, "Errore")
                Exit Sub
            End If
            If Not IsDate(txtdtop.Text) Then
                MsgBox("Data operazione obbligatorio", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
            If Not IsDate(txtdatadoc.Text) Then
                MsgBox("Data documento obbligatorio", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
            If infoscar.fk_anagrafica = 0 Then
                MsgBox("Campo soggetto obbligatorio", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
            If txtndoc.Text = "" Then
                MsgBox("Campo numero documento obbligatorio", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor

            infoscar.numero_documento = txtndoc.Text
            infoscar.data_documento = txtdatadoc.Text
            infoscar.data_operazione = txtdtop.Text

            infoscar.anno = My.Settings.anno_esercizio_incorso

            ' infoscar is reused for every row, so header fields set above are shared and per-row
            ' fields are overwritten on each pass.
            For i = 0 To dtgrid.Rows.Count - 1
                If dtgrid.Item(0, i).Value = True Then
                    ' Lets the form repaint between database inserts during a long save.
                    Application.DoEvents()
                    With infoscar
                        .fk_lotto_confezionato = dtgrid.Item(5, i).Value
                        .fk_articolo = dtgrid.Item(6, i).Value
                        Dim arti As New ixtelio.tabella_articoli
                        Dim man_arti As New ixtelio.manager_tabella_articoli(stringa_di_connesione)
                        arti.id_prodotto = .fk_articolo
                        arti = man_arti.dettagli_record(arti)
                        ' A row whose article is not found is skipped without any message.
                        If Not IsNothing(arti) Then
                            .fk_categoria_sian = arti.fk_categoria_sian
                            .fk_origine_sian = arti.fk_origine_sian
                            .descrizione_origine_specifica_sian = arti.descrizione_origine_specifica_sian
                            .estratto_freddo = arti.estratto_a_freddo
                            .prima_spremitura = arti.prima_spremitura
                            .biologico = arti.biologico
                            .in_conversione = arti.in_conversione
                            .conto_terzi = arti.conto_terzi
                            .fk_registro = arti.fkregistro
                            .scarico = dtgrid.Item(4, i).Value
                            .annata = dtgrid.Item(3, i).Value
                            .um = "LT"
                            Dim mov_man As New ixtelio.manager_tabella_movimenti_magazzino(stringa_di_connesione)
                            ' Counters are read just before each insert, so every row gets its own
                            ' movement id and operation number.
                            .id_magazzino = mov_man.contatore_record(My.Settings.anno_esercizio_incorso)
                            ' The SIAN operation number is counted per operation date and
                            ' warehouse only for SIAN articles; the others get 0.
                            If arti.sian = True Then
                                .numero_operazioni_sian = mov_man.contatore_numero_operazione_sian(txtdtop.Text, .fk_magazzino)
                            Else
                                .numero_operazioni_sian = 0
                            End If

                            .numero_operazione = mov_man.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
                            mov_man.inserimento_record(infoscar, Nothing)
                        End If

                    End With
                End If
            Next
            Me.Cursor = Cursors.Default
            MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "Messaggio")
            ' After saving, the grid and document fields are cleared; the operation date and
            ' warehouse stay, and the reason must be chosen again because infoscar is recreated.
            Call azzera_campi()

            infoscar = Nothing
            infoscar = New ixtelio.tabella_movimenti_magazzino
            ' Puts the default warehouse back into the new record, otherwise fk_magazzino would
            ' stay 0.
            Call carica_magazzino_predefinito()


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Clears the reason and document fields and the grid; the operation date and warehouse are
    ''' left unchanged.
    ''' </summary>
    Private Sub azzera_campi()
        cmbnomeclatore.Text = ""
        txtndoc.Text = ""
        txtdatadoc.Text = ""
        txtsoggetto.Text = ""
        txtcodsogg.Text = ""
        dtgrid.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Sets the operation date from the calendar dialog; errors are ignored.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try
            Dim view_cal As view_calendario = New view_calendario
            If view_cal.ShowDialog = Windows.Forms.DialogResult.OK Then

                txtdtop.Text = view_cal.dataselezionata
            End If
            view_cal.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' infoscar must exist before carica_magazzino_predefinito, which writes into it.
    ''' </summary>
    Private Sub view_scarica_fattura_danea_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the font size comes from the settings; the font family stays the form's own.
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        infoscar = New ixtelio.tabella_movimenti_magazzino
        ' The operation date defaults to today and can be changed through the calendar link.
        txtdtop.Text = Date.Today
        Call carica_magazzino_predefinito()
    End Sub
    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
    ''' <summary>
    ''' Replaces the warehouse with the one picked from the list; column 0 of the selected row holds
    ''' its id.
    ''' </summary>
    Private Sub btnaggmag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaggmag.Click
        Try
            Dim viewl_mag As New view_lista_magazzini
            Dim man_mag As New ixtelio.manager_tabella_magazzini(stringa_di_connesione)
            If viewl_mag.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim t_mag As New ixtelio.tabella_magazzini
                t_mag.id_magazzino = viewl_mag.dtgrid.Item(0, viewl_mag.dtgrid.CurrentCell.RowIndex).Value
                t_mag = man_mag.dettagli_record(t_mag)
                cmbmagazzino.Text = t_mag.denominazione
                infoscar.fk_magazzino = t_mag.id_magazzino
                viewl_mag.Close()
                viewl_mag = Nothing

            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Loads the default warehouse into infoscar and the combo; with none, fk_magazzino is 0 and
    ''' the combo text is left as it was.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()
        Dim t_mag As New ixtelio.tabella_magazzini
        Dim man_mag As New ixtelio.manager_tabella_magazzini(stringa_di_connesione)
        t_mag = man_mag.record_predefinito()
        If Not IsNothing(t_mag) Then
            infoscar.fk_magazzino = t_mag.id_magazzino
            cmbmagazzino.Text = t_mag.denominazione
        Else
            infoscar.fk_magazzino = 0
        End If
    End Sub

    ''' <summary>
    ''' Picks the movement reason from the list; btnsalva_Click requires it to be set.
    ''' </summary>
    Private Sub btncercanom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncercanom.Click
        Dim vlnom As New view_lista_nomeclatore_sian
        If vlnom.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim tnom As New ixtelio.tabella_nomeclatore_magazzino
            Dim man_nom As New ixtelio.manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            tnom.id_nomeclatore = vlnom.dtgrid.Item(0, vlnom.dtgrid.CurrentCell.RowIndex).Value
            tnom = man_nom.dettagli_record(tnom)
            cmbnomeclatore.Text = tnom.descrizione
            infoscar.fk_nomeclatore = tnom.id_nomeclatore
            cmbnomeclatore.Focus()

        End If
        vlnom.Close()
        vlnom = Nothing
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Call carica_nomeclatore_f1()
    End Sub
    ''' <summary>
    ''' Looks up the movement reason by a typed code; an empty entry changes nothing.
    ''' </summary>
    Private Sub carica_nomeclatore_f1()
        Dim codnomeclatore As String = InputBox("Inserisci codice", "Nomeclatore", "")

        If codnomeclatore <> "" Then
            Dim tnomeclatore As New ixtelio.tabella_nomeclatore_magazzino
            Dim manm As New ixtelio.manager_tabella_nomeclatore_magazzino(stringa_di_connesione)

            tnomeclatore.codice = codnomeclatore
            tnomeclatore = manm.dettagli_record(tnomeclatore)
            If Not IsNothing(tnomeclatore) Then

                cmbnomeclatore.Text = tnomeclatore.descrizione
                infoscar.fk_nomeclatore = tnomeclatore.id_nomeclatore

            Else
                cmbnomeclatore.Text = ""
                infoscar.fk_nomeclatore = 0
                MsgBox("Codice non trovato", MsgBoxStyle.Exclamation, "Errore")
            End If
        End If
        cmbnomeclatore.Focus()
    End Sub

    ''' <summary>
    ''' Opens the reason detail form modelessly; nothing from it flows back into this form.
    ''' </summary>
    Private Sub btnaggnomeclatore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaggnomeclatore.Click
        Dim view_a_n As New view_dettagli_nomeclatore_sian
        view_a_n.Show()
    End Sub
End Class
