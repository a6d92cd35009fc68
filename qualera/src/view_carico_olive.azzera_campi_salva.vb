Imports ixtelio

Partial Public Class view_carico_olive
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the fields of the delivery for a new entry. The warehouse shown stays.
    ''' </summary>
    Private Sub azzera_campi()
        ' Setting nuovo makes salva insert a new record with fresh counters instead of updating
        ' one. Clearing soggaplafon and zeroing dispprod stops the previous subject's
        ' certified-ceiling check from applying to the next delivery until something sets them
        ' again.
        nuovo = True
        soggaplafon = False
        dispprod = 0
        datascadcert = Nothing
        txtnanno.Text = ""
        txtnum.Text = ""
        ' The operation date starts as today's date, written as text in the current culture's
        ' format.
        txtdtop.Text = Date.Today
        txtdatadoc.Text = ""
        txttipodoc.Text = ""
        txtnumdoc.Text = ""
        txtbilancia.Text = ""
        txtscontrino.Text = ""
        txtsoggetto.Text = ""
        txtinfoden.Text = ""
        txtarticolo.Text = ""
        ' The article id box shows 0 rather than staying empty.
        txtidart.Text = 0
        txtprezzo.Text = ""
        txtqta.Text = ""
        txttrasp.Text = ""
        txtnote.Text = ""
        txtannata.Text = ""
        txtimballo.Text = ""
        txtdataraccolta.Text = ""
        chkautoft.Checked = False
        chkfatt.Checked = False
        chkric.Checked = False
        ' The previous subject's plot rows are removed, so no SALVA button in the grid can save
        ' against a plot that belongs to another subject.
        dtgrid.Rows.Clear()
        ' The warehouse and the operation type of the screen are carried into the new record.
        Dim fk_magazzino As Integer = 0
        ' The warehouse id is read before the record is replaced. On the first call info_magazzino
        ' is Nothing and the value stays 0, which salva refuses until a warehouse is set by
        ' carica_magazzino_predefinito or btnaggmag.
        If Not IsNothing(info_magazzino) Then fk_magazzino = info_magazzino.fk_magazzino
        ' Every field other than the two copied below comes from a new
        ' tabella_movimenti_magazzino, not from the previous delivery. That includes id, subject,
        ' article and plot.
        info_magazzino = New tabella_movimenti_magazzino
        info_magazzino.fk_magazzino = fk_magazzino
        ' The screen's operation type is required non-zero by salva.
        info_magazzino.fk_nomeclatore = idnomclatore
    End Sub

    ''' <summary>
    ''' Loads the application's default warehouse whenever the form starts without one.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()
        Try
            Dim record_magazzini As New tabella_magazzini
            Dim gestore As New manager_tabella_magazzini(stringa_di_connesione)
            ' record_predefinito may return Nothing. In that case the warehouse fields keep what
            ' they had, which after azzera_campi is the carried-over warehouse. info_magazzino
            ' must already exist here, so azzera_campi has to run first.
            record_magazzini = gestore.record_predefinito()
            If Not IsNothing(record_magazzini) Then
                info_magazzino.fk_magazzino = record_magazzini.id_magazzino
                txtidmag.Text = record_magazzini.id_magazzino
                cmbmagazzino.Text = record_magazzini.denominazione
            End If
        Catch ex As Exception
            ' On any exception the warehouse is reset to 0, so salva stops with its warehouse
            ' message until one is picked.
            info_magazzino.fk_magazzino = 0
            txtidmag.Text = 0
            cmbmagazzino.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Picks the document type of the delivery. Column 0 is the id and column 1 the description.
    ''' </summary>
    Private Sub carica_tipodocumento()
        Try
            Dim parametro As New view_lista_tipodoc
            If parametro.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The chosen row is the current cell's row of the list grid. The dialog object is
                ' still alive after ShowDialog returns, so its grid can be read before Close. Any
                ' failure, such as no current cell, is swallowed by the empty Catch and leaves the
                ' fields unchanged.
                txttipodoc.Text = parametro.dtgrid.Item(1, parametro.dtgrid.CurrentCell.RowIndex).Value
                info_magazzino.fk_tipodocumento = parametro.dtgrid.Item(0, parametro.dtgrid.CurrentCell.RowIndex).Value
            End If
            parametro.Close()
            parametro = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Picks the olives' article from the product list and shows it with its cultivar.
    ''' </summary>
    Private Sub carica_articolo()
        Try
            Dim vista As New view_lista_prodotti_sian
            If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim gestore As New manager_tabella_articoli(stringa_di_connesione)
                Dim record_articoli As New tabella_articoli
                ' Column 0 of the product list grid is the article id.
                record_articoli.id_prodotto = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                ' The row gives only the id; dettagli_record fills in the rest. A Nothing result
                ' leaves the movement and the text boxes as they were.
                record_articoli = gestore.dettagli_record(record_articoli)
                gestore = Nothing
                If Not IsNothing(record_articoli) Then
                    ' The article's SIAN classification, organic flags, cultivar and register are
                    ' copied onto the movement so they are saved with it.
                    With info_magazzino
                        .fk_articolo = record_articoli.id_prodotto
                        .descrizione_articolo = record_articoli.descrizione
                        .um = record_articoli.descrizione_um
                        .fk_categoria_sian = record_articoli.fk_categoria_sian
                        .fk_origine_sian = record_articoli.fk_origine_sian
                        .biologico = record_articoli.biologico
                        .fk_cultivar = record_articoli.fk_cultivar
                        .conto_terzi = record_articoli.conto_terzi
                        .in_conversione = record_articoli.in_conversione
                        .fk_registro = record_articoli.fkregistro
                    End With
                    txtidart.Text = record_articoli.id_prodotto
                    txtarticolo.Text = record_articoli.descrizione
                    ' With description "Olive" and cultivar "Leccino" the box shows "Olive -
                    ' Leccino". An empty cultivar shows the description alone.
                    If record_articoli.descrizione_cultivar <> "" Then
                        txtarticolo.Text = txtarticolo.Text & " - " & record_articoli.descrizione_cultivar
                    End If
                    ' A new article changes which plots fit, so they are read again.
                    If info_magazzino.fk_anagrafica > 0 Then
                        carica_fondi(info_magazzino.fk_anagrafica, info_magazzino.fk_articolo)
                    End If
                End If
                record_articoli = Nothing
            End If
            vista.Close()
            vista = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves the olive delivery as a load movement. Checks run first and the first failure leaves
    ''' before anything is written. A new delivery gets its id and SIAN number from the counters of
    ''' the current fiscal year; an edited one keeps them.
    ''' </summary>
    Private Sub salva()
        ' Validate runs the focused control's validation first, so a value still being edited is
        ' committed before the fields are read.
        Me.Validate()
        ' The checks run in this order: warehouse, subject, article, operation type, date,
        ' quantity, ceiling. Each one shows a single message and leaves.
        If info_magazzino.fk_magazzino = 0 Then
            MsgBox("Specificare il magazzino", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If info_magazzino.fk_anagrafica = 0 Then
            MsgBox("Specificare un soggetto", MsgBoxStyle.Exclamation, "DrateZo")
            txtsoggetto.Focus()
            Exit Sub
        End If
        If info_magazzino.fk_articolo = 0 Then
            MsgBox("Specificare un articolo", MsgBoxStyle.Exclamation, "DrateZo")
            txtarticolo.Focus()
            Exit Sub
        End If
        If info_magazzino.fk_nomeclatore = 0 Then
            MsgBox("Specificare una causale", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        If Not IsDate(txtdtop.Text & " " & txtora.Text) Then
            MsgBox("Specificare una data corretta", MsgBoxStyle.Exclamation, "DrateZo")
            txtdtop.Focus()
            Exit Sub
        End If
        ' IsNumeric is tested first, and OrElse skips CDbl on non-numeric text, so CDbl never
        ' throws here.
        If Not IsNumeric(txtqta.Text) OrElse CDbl(txtqta.Text) = 0 Then
            MsgBox("Specificare una quantità maggiore di zero", MsgBoxStyle.Exclamation, "DrateZo")
            txtqta.Focus()
            Exit Sub
        End If
        ' A missing or non-numeric price becomes 0 instead of blocking the save.
        If Not IsNumeric(txtprezzo.Text) Then txtprezzo.Text = 0

        ' A subject under a certified ceiling cannot load more than is still available, nor after
        ' the certificate expired.
        If soggaplafon = True Then
            ' With no valid expiry date this check is skipped. The comparison is strictly greater,
            ' so a load made on the expiry day itself passes.
            If IsDate(datascadcert) AndAlso CDate(txtdtop.Text) > CDate(datascadcert) Then
                MsgBox("Attenzione certificato scaduto", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            ' With dispprod 500, a quantity of 500.5 is refused and exactly 500 passes.
            If CDbl(txtqta.Text) > dispprod Then
                MsgBox("Attenzione quantità superiore alla disponibilità del certificato", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
        End If

        Dim MANAGER_MAGAZZINO As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        With info_magazzino
            If nuovo = True Then
                ' The id counter is read for the fiscal year in the settings, not the year of the
                ' operation date. The SIAN number is counted on the operation date and warehouse.
                ' Both are read just before insertion.
                .id_magazzino = MANAGER_MAGAZZINO.contatore_record(My.Settings.anno_esercizio_incorso)
                .anno = My.Settings.anno_esercizio_incorso
                .numero_operazioni_sian = MANAGER_MAGAZZINO.contatore_numero_operazione_sian(CDate(txtdtop.Text), .fk_magazzino)
            End If
            ' The operation numbers are taken from the boxes as typed, for both new and edited
            ' deliveries.
            .numero_operazione = txtnanno.Text
            .cod_operazione_causale = txtnum.Text
            .data_operazione = CDate(txtdtop.Text & " " & txtora.Text)
            .bilancia = txtbilancia.Text
            .numero_bilancia = txtscontrino.Text
            .numero_documento = txtnumdoc.Text
            ' A document date that does not parse is saved as Nothing rather than refused.
            If IsDate(txtdatadoc.Text) Then
                .data_documento = txtdatadoc.Text
            Else
                .data_documento = Nothing
            End If
            .carico = CDbl(txtqta.Text)
            ' The quantity still to mill starts equal to the whole load.
            .qta_da_molire = .carico
            .prezzo_netto = CDbl(txtprezzo.Text)
            .prezzo_ivato = CheckBox1.Checked
            .annata = txtannata.Text
            .annotazioni = txtnote.Text
            .autofattura = chkautoft.Checked
            .fattura = chkfatt.Checked
            .emette_ricevuta = chkric.Checked
        End With

        If nuovo = True Then
            ' A load passes (Nothing, record) to the manager.
            If MANAGER_MAGAZZINO.inserimento_record(Nothing, info_magazzino) = True Then
                ulnm = info_magazzino.id_magazzino
                uanno = info_magazzino.anno
                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                Dim managerNOMENCLATORE As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                ' The operation type's counter is advanced to the number just used. If that fails,
                ' the movement stays saved and only a warning is shown.
                If managerNOMENCLATORE.aggiorna_numero_operazione(info_magazzino.fk_nomeclatore, info_magazzino.cod_operazione_causale) = False Then
                    MsgBox("Attenzione l'operazione è stata inserita" + vbNewLine + _
                           "ma il progressivo di operazione non è stato aggiornato" + vbNewLine + _
                           "controllare il contatore delle operazioni e contattare l'assistenza ", MsgBoxStyle.Exclamation, "DrateZo")
                End If
                managerNOMENCLATORE = Nothing
                ' The form is prepared for the next delivery with fresh counters.
                azzera_campi()
                carica_magazzino_predefinito()
                suggerisci_contatore_generale()
                suggerisci_contatore_bilancia()
                suggerisci_contatore_anno()
                assegna_data_operazione()
            End If
        Else
            ' On an edit, the nuovo block above was skipped, so the id, year and SIAN number stay
            ' those of the loaded record.
            If MANAGER_MAGAZZINO.aggiornamento_record(Nothing, info_magazzino) = True Then
                MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
            End If
        End If
        MANAGER_MAGAZZINO = Nothing
        txtdtop.Focus()
    End Sub

End Class
