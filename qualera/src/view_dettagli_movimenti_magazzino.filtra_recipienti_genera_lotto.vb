' Lists containers and warehouse movements on a warehouse form and generates lots for a loading
' operation. Button2 builds a filter from checkboxes, the chosen warehouse and a stock date, then
' fills dtgrid1 with containers. The context menu puts the selected container's id into
' infmagacerca and calls filtra_movimenti, which fills dtgridmovimenti for the range from txtdal
' to txtdtop. The lot menu builds a lot code from the operation date, article, supplier and
' packaging codes, then either inserts a new lot or reuses an existing lot with that code. Both
' outcomes are recorded in info_magazzino_carico.fk_lotto_confezionato, which the form shares with
' the other handlers.
Imports ixtelio
Imports Microsoft.VisualBasic

Partial Public Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the container grid from scratch, so clicking again replaces the rows instead of
    ''' appending to them.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim totale As Double
        Cursor = Cursors.WaitCursor
        ' Lets the wait cursor paint before the blocking database query starts.
        Application.DoEvents()
        dtgrid1.Rows.Clear()
        ' Reset so each click rebuilds the specific-origin text only from the rows now in
        ' dtgriorspsian.
        info_articoli.descrizione_origine_specifica_sian = ""
        '26/02
        If dtgriorspsian.Rows.Count > 0 Then
            ' Joins each row as column0-column1 and separates rows with ";". For example, rows
            ' (A,1) and (B,2) give "A-1;B-2". An empty grid leaves the text empty.
            For i As Integer = 0 To dtgriorspsian.Rows.Count - 1
                Dim testo As String = ""
                testo = dtgriorspsian(0, i).Value & "-" & dtgriorspsian(1, i).Value
                If i > 0 Then
                    info_articoli.descrizione_origine_specifica_sian &= ";"
                End If
                info_articoli.descrizione_origine_specifica_sian &= testo
                testo = ""
            Next

        End If
        ' The loading warehouse takes priority. The unloading warehouse is used only when no
        ' loading warehouse is set (id 0 or less).
        If info_magazzino_carico.fk_magazzino > 0 Then
            info.fk_magazzino = info_magazzino_carico.fk_magazzino
        Else
            info.fk_magazzino = info_magazzino_scarico.fk_magazzino
        End If
        info.lavorazione = chklavorazione.Checked
        info.estratto_a_freddo = chkef.Checked
        info.prima_spremitura = chkprimasprem.Checked
        info.biologico = chkbio.Checked
        info.origine_specifica = info_articoli.descrizione_origine_specifica_sian

        info.conto_terzi = chkct.Checked
        info.in_conversione = chkincv.Checked
        Dim lista As New List(Of tabella_recipienti)
        Dim manager As New manager_tabella_recipienti(stringa_di_connesione)
        ' Stock date used by the query. It is taken as typed, and the manager receives it inside
        ' the info filter.
        info.data_giacenza = TextBox3.Text
        ' A Nothing result is handled below by leaving the grid empty.
        lista = manager.elenco_record_da_magazzino(info)
        If Not IsNothing(lista) Then
            ' Sorted before display with the form's sortarray_recipienti comparer, so the grid
            ' order is the comparer's order, not the query's order.
            lista.Sort(AddressOf sortarray_recipienti)
            For i As Integer = 0 To lista.Count - 1
                ' Column 0 must stay id_recipiente, because CaricaMovimentiToolStripMenuItem_Click
                ' reads the selected container's id from that column.
                dtgrid1.Rows.Add(lista(i).id_recipiente, lista(i).codice_recipiente, lista(i).descrizione_articolo, lista(i).descrizione_cultivar, lista(i).annata, lista(i).capacita, lista(i).disponibilità, lista(i).data_ultima_operazione, lista(i).giacenza, lista(i).um, lista(i).tipo_errore, lista(i).posizione, lista(i).fk_articolo)
                totale += lista(i).giacenza

            Next
        Else
            totale = 0
        End If

        '11022010
        Dim azienda As New tabella_azienda
        ' Restored only when the method reaches its end normally.
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Runs only when movement display is enabled and a container row is selected. Otherwise the
    ''' menu item does nothing.
    ''' </summary>
    Private Sub CaricaMovimentiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CaricaMovimentiToolStripMenuItem.Click
        If chkvismovimenti.Checked = True AndAlso dtgrid1.CurrentCell IsNot Nothing Then
            ' Column 0 of dtgrid1 is the container id, which becomes the movement filter.
            infmagacerca.fk_recipiente = dtgrid1.Item(0, dtgrid1.CurrentCell.RowIndex).Value
            filtra_movimenti()
            If dtgridmovimenti.Rows.Count > 0 Then
                ' Cell 4 is the operation date column of dtgridmovimenti. Setting CurrentCell on
                ' the last row scrolls the grid to the newest listed movement.
                dtgridmovimenti.CurrentCell = dtgridmovimenti.Rows(dtgridmovimenti.Rows.Count - 1).Cells(4)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Queries movements for the range txtdal to txtdtop using infmagacerca as the filter, then
    ''' shows one grid row per movement.
    ''' </summary>
    Private Sub filtra_movimenti()
        Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim data_dal As Date
        Dim data_al As Date
        Dim lista_mov As New List(Of tabella_movimenti_magazzino)
        Dim manager_mov As New manager_tabella_movimenti_magazzino(stringa_di_connesione)


        ' chkgiac sets the tracciabilita option inside the shared filter object, so later queries
        ' also use it.
        infmagacerca.tracciabilita = chkgiac.Checked

        ' The text boxes are converted to Date implicitly, so both must hold valid dates or the
        ' conversion raises an exception before the query runs.
        data_dal = txtdal.Text
        data_al = txtdtop.Text

        ' Asks for every state (stato.tutti). The final argument is passed as False.
        lista_mov = manager_mov.elenco_record(data_dal, data_al, infmagacerca, manager_tabella_movimenti_magazzino.stato.tutti, False)

        ' Cleared after the query and before the loop, so grid row i always matches lista_mov(i).
        ' The colouring step below depends on this.
        dtgridmovimenti.Rows.Clear()

        If Not IsNothing(lista_mov) Then

            For i As Integer = 0 To lista_mov.Count - 1

                Dim errore2 As Boolean = False
                Dim info_naz As New tabella_nomeclatore_magazzino
                Dim manager_naz As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                info_naz.id_nomeclatore = lista_mov(i).fk_nomeclatore
                info_naz.codice = ""
                info_naz = manager_naz.dettagli_record(info_naz)


                ' The three checks are evaluated in order, each on the already updated values. For
                ' source R1, destination R2 and destination lot D, the container text becomes
                ' "R1->R2->D". The lot code gets "->R2" appended.
                If lista_mov(i).descrizione_recipiente <> "" And lista_mov(i).descrizione_recipiente_destinazione <> "" Then
                    lista_mov(i).descrizione_recipiente = lista_mov(i).descrizione_recipiente & "->" & lista_mov(i).descrizione_recipiente_destinazione
                End If
                If lista_mov(i).codice_lotto <> "" And lista_mov(i).descrizione_recipiente_destinazione <> "" Then
                    lista_mov(i).codice_lotto = lista_mov(i).codice_lotto & "->" & lista_mov(i).descrizione_recipiente_destinazione
                End If
                If lista_mov(i).descrizione_recipiente <> "" And lista_mov(i).codice_lotto_dest <> "" Then
                    lista_mov(i).descrizione_recipiente = lista_mov(i).descrizione_recipiente & "->" & lista_mov(i).codice_lotto_dest
                End If

                ' Party name, then estate and parcel on separate lines when present. Example:
                ' "Name" + newline + "Estate" + newline + "Particella 12".
                Dim ragsoc As String = lista_mov(i).denominazione_anagrafica
                If lista_mov(i).descrizione_fondo <> "" Then
                    ragsoc = ragsoc & vbNewLine & lista_mov(i).descrizione_fondo
                End If
                If lista_mov(i).particella <> "" Then
                    ragsoc = ragsoc & vbNewLine & "Particella " & lista_mov(i).particella
                End If

                ' The column order here must match the dtgridmovimenti column definitions. Column
                ' 4 is the operation date used by the menu handler. The value errore2 is always
                ' False at this point.
                dtgridmovimenti.Rows.Add(lista_mov(i).id_magazzino _
                                         , lista_mov(i).esportasian, lista_mov(i).numero_operazione, lista_mov(i).numero_operazioni_sian _
                                         , lista_mov(i).data_operazione _
                                        , lista_mov(i).descrizione_nomeclatore, lista_mov(i).descrizione_tipodocumento _
                                        , lista_mov(i).descrizione_magazzino_destinazione _
                                        , lista_mov(i).numero_documento, lista_mov(i).data_documento, ragsoc _
                                        , lista_mov(i).denominazione_committente, lista_mov(i).descrizione_articolo _
                                        , lista_mov(i).descrizione_cultivar, lista_mov(i).annata _
                                        , lista_mov(i).carico, lista_mov(i).scarico _
                                        , lista_mov(i).prezzo_netto, lista_mov(i).descrizione_recipiente _
                                        , lista_mov(i).codice_lotto, lista_mov(i).giacenza_prima, lista_mov(i).giacenza_dopo _
                                        , lista_mov(i).um _
                                        , lista_mov(i).anno, lista_mov(i).annotazioni, errore2, lista_mov(i).fk_anagrafica)

                ' Marks rows where stock before or after the movement is negative. Rows(i) is the
                ' row just added, because the grid was cleared before the loop.
                If lista_mov(i).giacenza_prima < 0 Or lista_mov(i).giacenza_dopo < 0 Then
                    dtgridmovimenti.Rows(i).DefaultCellStyle.BackColor = Color.Red
                End If
            Next
            manager_mov = Nothing
        End If
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Keeps txtdal a number of days before today and saves that number as the default. For
    ''' example, "30" sets txtdal to today minus 30 days.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox2.TextChanged
        If IsNumeric(TextBox2.Text) = True Then
            My.Settings.visualizza_movimenti_dal = TextBox2.Text
            My.Settings.Save()
            ' Save followed by Reload makes the in-memory settings match what was just written.
            My.Settings.Reload()
            txtdal.Text = Date.Today.AddDays(-CDbl(TextBox2.Text))
        Else
            ' Non-numeric input is replaced by 0. This raises TextChanged again with "0", which is
            ' numeric, so 0 is saved and txtdal becomes today.
            TextBox2.Text = 0
            txtdal.Text = Date.Today
        End If
    End Sub


    Private Sub txttipodoc_TextChanged(sender As System.Object, e As System.EventArgs) Handles txttipodoc.TextChanged

    End Sub

    Private Sub txtdsfd_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdsfd.TextChanged

    End Sub

    ''' <summary>
    ''' Opens the document-type picker. The same id goes to both the loading and unloading records,
    ''' and the description goes to txttipodoc.
    ''' </summary>
    Private Sub LinkLabel8_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel8.LinkClicked
        Try
            Dim frm As New view_lista_tipodoc


            ' The selection is read only when the dialog returns OK and a row is current. Column 0
            ' holds the id and column 1 the description.
            If frm.ShowDialog = Windows.Forms.DialogResult.OK AndAlso frm.dtgrid.CurrentCell IsNot Nothing Then
                info_magazzino_carico.fk_tipodocumento = frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value
                txttipodoc.Text = frm.dtgrid.Item(1, frm.dtgrid.CurrentCell.RowIndex).Value
                info_magazzino_scarico.fk_tipodocumento = frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value
                txttipodoc.Text = frm.dtgrid.Item(1, frm.dtgrid.CurrentCell.RowIndex).Value
            End If

            frm.Close()
            frm = Nothing
        Catch ex As Exception
            ' Any error raised while picking is shown to the user and not rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Errore")
        End Try
    End Sub

    ''' <summary>
    ''' Generates a lot only when the loading panel is visible. Packaging operations use their own
    ''' code format and always exit after their branch. All other operations continue to the general
    ''' code below.
    ''' </summary>
    Private Sub GeneraLottoESalToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GeneraLottoESalToolStripMenuItem.Click
        If piccarico.Visible = True Then
            If info_nomeclatore.confezionamento = True Then

                ' Packaging needs an unloading container, which the new lot records as
                ' fk_recipiente, and a loading article, which supplies the lot suffix and unit.
                If info_magazzino_scarico.fk_recipiente = 0 Then
                    MsgBox("Specificare prima il recipiente di scarico", MsgBoxStyle.Exclamation, "Errore")
                    txtrecscarico.Focus()
                    Exit Sub
                End If

                If info_magazzino_carico.fk_articolo = 0 Then
                    MsgBox("Specificare prima l'articolo di carico", MsgBoxStyle.Exclamation, "Errore")
                    cmbartcarico.Focus()
                    Exit Sub
                End If

                Dim datascadenza As String = ""
                ' The expiry date is computed only when the operation date is valid and the user
                ' enters a number of months. DateAdd clamps to the end of the target month, so the
                ' 31st plus one month gives the last day of the next month.
                If IsDate(txtdtop.Text) Then

                    Dim nmesi As String = InputBox("N°. Mesi", "DrateZo", "")
                    If IsNumeric(nmesi) = True Then
                        Dim date_mesi As Integer = CInt(nmesi)
                        Dim datadocumento As Date = CDate(txtdtop.Text)
                        ' Stored as a string. An empty or cancelled input leaves it "", and the
                        ' IsDate check below then records no expiry.
                        datascadenza = DateAdd(DateInterval.Month, date_mesi, datadocumento)
                    End If

                End If

                Dim risposta_conf As Integer
                risposta_conf = MsgBox("Sei sicuro di volere generare un lotto di confezionamento", vbYesNo, "DrateZo")

                If risposta_conf = vbYes Then


                    Dim info_articolo As New tabella_articoli
                    Dim manager_articolo As New manager_tabella_articoli(stringa_di_connesione)
                    info_articolo.id_prodotto = info_magazzino_carico.fk_articolo
                    info_articolo = manager_articolo.dettagli_record(info_articolo)
                    manager_articolo = Nothing

                    Dim data As Date = CDate(txtdtop.Text)

                    Dim inf_nuovo_lotto As New tabella_lotti
                    Dim manager_lotto_conf As New manager_tabella_lotti(stringa_di_connesione)
                    ' Packaging lot code: "L", then txtnopcaus, solorecperconfezionamento, the
                    ' article's lot code and the operation date as ddMMyy, all in upper case.
                    txtlottocar.Text = ("L" & txtnopcaus.Text & solorecperconfezionamento & info_articolo.codice_lotto & data.ToString("ddMMyy")).ToUpper
                    With inf_nuovo_lotto
                        ' The next id comes from a counter kept per financial year. The index
                        ' concatenates id and year as text, so id 12 in year 7 gives "127".
                        .id_lotto = manager_lotto_conf.contatore_record(My.Settings.anno_esercizio_incorso)
                        .id_lotto_indice = .id_lotto & My.Settings.anno_esercizio_incorso
                        .anno = My.Settings.anno_esercizio_incorso
                        ' Set before the insert so the loading operation refers to the new lot.
                        ' The failure path resets it to 0.
                        info_magazzino_carico.fk_lotto_confezionato = .id_lotto_indice
                        .codice_lotto = txtlottocar.Text
                        '24022011
                        .data_creazione = CDate(txtdtop.Text)
                        .fk_articolo = info_magazzino_carico.fk_articolo
                        .annata = txtannatacarico.Text
                        .fk_imballo = info_magazzino_carico.fkimballo
                        If IsDate(datascadenza) Then
                            .data_scadenza = datascadenza
                        Else
                            .data_scadenza = Nothing
                        End If

                        .um = info_articolo.descrizione_um
                        .fk_recipiente = info_magazzino_scarico.fk_recipiente
                        .fk_magazzino = info_magazzino_carico.fk_magazzino
                    End With

                    ' If the insert fails, the displayed code and the lot link are cleared, so the
                    ' operation is not left pointing at a lot that does not exist.
                    If manager_lotto_conf.inserimento_record(inf_nuovo_lotto) = True Then
                        MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                    Else
                        txtlottocar.Text = ""
                        info_magazzino_carico.fk_lotto_confezionato = 0
                    End If
                    info_articolo = Nothing
                    inf_nuovo_lotto = Nothing
                    manager_lotto_conf = Nothing
                End If
                Exit Sub
            End If

            Dim result As Integer
            ' Answering No cancels the whole generation before any check runs.
            result = MsgBox("Sei sicuro di voler generare un lotto", vbYesNo, "DrateZo")
            If result = vbNo Then
                Exit Sub
            End If

            '19022011
            If info_nomeclatore.carico = True And info_nomeclatore.scarico = True Then
                ' Operations that both load and unload cannot be tied to a supplier. This block
                ' also means the supplier code path below never carries an operation-number
                ' prefix.
                If chksucampo.Checked = True Then
                    MsgBox("Attenzione rimuovere il flag associa fornitore", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If

            End If
            If info_magazzino_carico.fk_articolo = 0 Then
                MsgBox("Specificare prima un articolo", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            Dim manager_lotto As New manager_tabella_lotti(stringa_di_connesione)
            Dim pippo5 As String = ""
            Dim pippo0 As New tabella_lotti
            Dim infarticolosegue1 As New tabella_articoli
            Dim managerarticolosegue1 As New manager_tabella_articoli(stringa_di_connesione)

            infarticolosegue1.id_prodotto = info_magazzino_carico.fk_articolo
            infarticolosegue1 = managerarticolosegue1.dettagli_record(infarticolosegue1)
            'codice operazione
            If info_nomeclatore.carico = True And info_nomeclatore.scarico = True Then
                ' For load-and-unload operations, the code starts with the operation number from a
                ' counter based on the operation date. txtdtop must hold a valid date here.
                pippo0.numero_operazione = CStr(manager_lotto.contatore_numero_operazione(CDate(txtdtop.Text())))
                pippo5 = "L" & pippo0.numero_operazione & "-"
            Else
                pippo5 = "L"
            End If
            If chksucampo.Checked <> True Then
                Dim datacorrente As Date

                datacorrente = CDate(txtdtop.Text)
                ' Without a supplier, the code is prefix, date as ddMMyy, then the article's lot
                ' code. Example: operation 15 and article code AB give "L15-" followed by the six
                ' date digits and "AB".
                pippo5 &= datacorrente.ToString("ddMMyy") & infarticolosegue1.codice_lotto
            Else
                ' The supplier path needs a chosen supplier. It rebuilds the code from scratch as
                ' "L", date, supplier code, parcel, article lot code and the document number typed
                ' in txtnum.
                If info_magazzino_carico.fk_anagrafica = 0 Then
                    MsgBox("Specificare prima un fornitore", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If

                Dim datacorrente As Date

                datacorrente = CDate(txtdtop.Text)
                Dim infanagrafica As New tabella_anagrafica
                Dim manager_anagrafica As New manager_tabella_anagrafica(stringa_di_connesione)
                infanagrafica.id_anagrafica = info_magazzino_carico.fk_anagrafica

                infanagrafica = manager_anagrafica.dettagli_record(infanagrafica)

                pippo5 = "L" & datacorrente.ToString("ddMMyy") & infanagrafica.codice & info_magazzino_carico.particella & infarticolosegue1.codice_lotto & txtnum.Text
            End If
            ' A packaging suffix is appended only when a packaging type is set and its record is
            ' found.
            If info_magazzino_carico.fkimballo > 0 Then
                Dim infimballo As New tabella_imballi
                infimballo.id_imballo = info_magazzino_carico.fkimballo
                Dim managerimballo As New manager_tabella_imballi(stringa_di_connesione)
                infimballo = managerimballo.dettagli_record(infimballo)
                managerimballo = Nothing
                If Not IsNothing(infimballo) Then
                    pippo5 &= infimballo.codice_lotto
                    infimballo = Nothing
                End If
            End If
            txtlottocar.Text = pippo5.ToUpper


            'fine 03042011
            '29012011
            '19022011 se carico e scarico aggiunge l'n° di operazione 

            '05072011
            Dim controllo_lotto As New tabella_lotti
            controllo_lotto.codice_lotto = pippo5
            Dim lotto_presente As New tabella_lotti
            ' A lot that already has this code is either refused or reused. In both cases no new
            ' lot is inserted.
            lotto_presente = manager_lotto.dettagli_record_per_codice_lotto(pippo5)
            If Not IsNothing(lotto_presente) Then
                ' Load-and-unload operations may not reuse a code. The code and the lot link are
                ' cleared.
                If info_nomeclatore.carico = True And info_nomeclatore.scarico = True Then
                    MsgBox("Attenzione questo lotto è gia stato creato", MsgBoxStyle.Exclamation, "DrateZo")
                    info_magazzino_carico.fk_lotto_confezionato = 0
                    txtlottocar.Text = ""
                    Exit Sub
                Else

                    If lotto_presente.fk_fornitore > 0 Then
                        MsgBox("Attenzione il lotto che stai inserendo è già associato ad un fornitore che verra inserito nell'operazione", MsgBoxStyle.Exclamation, "DrateZo")
                    End If
                    ' When the existing lot has a supplier, that supplier and its estate replace
                    ' the ones on the operation, both in the record and in the text boxes.
                    If lotto_presente.fk_fornitore > 0 Then
                        info_magazzino_carico.fk_anagrafica = lotto_presente.fk_fornitore
                        txtcercaanagrafica.Text = lotto_presente.denominazione_fornitore
                        info_magazzino_carico.fkfondo = lotto_presente.fkfondo_1
                        txtdsfd.Text = lotto_presente.descrizione_fondo
                    End If
                    MsgBox("Attenzione l'operazione verrà assegnata su di un lotto già presente", MsgBoxStyle.Exclamation, "DrateZo")

                    ' The operation is pointed at the existing lot, and the operation takes its
                    ' article, cultivar and vintage. Packaging is cleared in both the record and
                    ' the text box, because the reused lot's data replaces it.
                    info_magazzino_carico.fk_lotto_confezionato = lotto_presente.id_lotto_indice
                    info_magazzino_carico.fk_articolo = lotto_presente.fk_articolo
                    info_magazzino_carico.fk_cultivar = lotto_presente.fk_cultivar
                    info_magazzino_carico.fkimballo = 0
                    info_magazzino_carico.annata = lotto_presente.annata
                    cmbartcarico.Text = lotto_presente.descrizione_articolo
                    txtvarietacarico.Text = lotto_presente.descrizione_cultivar
                    txtannatacarico.Text = lotto_presente.annata
                    txtimbcar.Text = ""
                    Exit Sub
                End If
            End If

            '19022011 

            With pippo0
                ' Same id and index scheme as the packaging lot: a per-year counter, with id and
                ' year concatenated.
                .id_lotto = manager_lotto.contatore_record(My.Settings.anno_esercizio_incorso)
                .id_lotto_indice = .id_lotto & My.Settings.anno_esercizio_incorso
                .anno = My.Settings.anno_esercizio_incorso
                info_magazzino_carico.fk_lotto_confezionato = .id_lotto_indice
                .codice_lotto = pippo5.ToUpper
                .data_creazione = CDate(txtdtop.Text)
                .fk_articolo = info_magazzino_carico.fk_articolo
                .annata = txtannatacarico.Text
                .fk_imballo = info_magazzino_carico.fkimballo

                ' General lots have no expiry date, unlike packaging lots.
                .data_scadenza = Nothing

                '01032011

                .um = infarticolosegue1.descrizione_um
                ' Only supplier-linked lots record the supplier, estate, and document date and
                ' number.
                If chksucampo.Checked = True Then
                    .fk_fornitore = info_magazzino_carico.fk_anagrafica
                    .fkfondo_1 = info_magazzino_carico.fkfondo
                    .data_documento = txtdatadocumento.Text
                    .numero_documento = txtnum.Text
                End If
            End With
            '22082012
            '27072012
            If info_nomeclatore.carico = True And info_nomeclatore.scarico = True Then
                ' Ensures lots from load-and-unload operations never carry a supplier or estate.
                pippo0.fk_fornitore = 0
                pippo0.fkfondo_1 = 0
            End If
            ' Same failure handling as the packaging branch: the code and lot link are cleared so
            ' the operation does not keep a link to a lot that was never stored.
            If manager_lotto.inserimento_record(pippo0) = True Then
                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
            Else
                txtlottocar.Text = ""
                info_magazzino_carico.fk_lotto_confezionato = 0
            End If
        End If
    End Sub
End Class
