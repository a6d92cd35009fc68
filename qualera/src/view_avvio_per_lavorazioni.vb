' Builds a processing run: warehouse stock is taken out of one or more source lots and loaded into
' a single destination lot. The user fills three shared records through picker dialogs:
' info_nomeclatore (the operation cause), info_magazzino_carico (warehouse, destination article,
' packaging, destination lot) and info_magazzino_scarico (warehouse and cause). Source lots go
' into dtgrid, one row each, and the row quantities feed totale and dtgrid_CellEndEdit.
' Button2_Click reads all of this and writes one unload/load movement pair per row, plus a waste
' unload when a row shows a loss. A cause, a destination lot, a warehouse and at least one grid
' row must be set before that save will run.
Imports ixtelio

Public Class view_avvio_per_lavorazioni

    ''' <summary>
    ''' Template for the load side of every pair. Each picker writes into it, and Button2_Click
    ''' overwrites its per-row fields on every pass, so values from the previous row carry over
    ''' unless that pass sets them again.
    ''' </summary>
    Private info_magazzino_carico As New tabella_movimenti_magazzino
    ''' <summary>
    ''' Template for the unload side. Only the warehouse and cause are set on the form; every other
    ''' field is filled per grid row in Button2_Click.
    ''' </summary>
    Private info_magazzino_scarico As New tabella_movimenti_magazzino
    ''' <summary>
    ''' The selected cause. Its carico, scarico and confezionamento flags decide which checks and
    ''' follow-up pickers run in the handlers below.
    ''' </summary>
    Private info_nomeclatore As New tabella_nomeclatore_magazzino
    ''' <summary>
    ''' Lets the user pick a warehouse from a list and applies it to both movement templates, so
    ''' unload and load always point at the same warehouse. If any step throws, both ids fall back
    ''' to 0, and Button2_Click then refuses to save with "Specificare il magazzino".
    ''' </summary>
    Private Sub caricamagctrl()
        Try
            Dim manager As manager_tabella_magazzini
            Dim tabella As tabella_magazzini
            Dim vista_lista_magazzini As New view_lista_magazzini
            manager = New manager_tabella_magazzini(stringa_di_connesione)
            If vista_lista_magazzini.ShowDialog = DialogResult.OK Then
                tabella = New tabella_magazzini
                ' Column 0 of the picker grid holds the warehouse id. When no cell is current,
                ' this line throws and the Catch below resets the ids.
                tabella.id_magazzino = vista_lista_magazzini.dtgrid.Item(0, vista_lista_magazzini.dtgrid.CurrentCell.RowIndex).Value
                tabella = manager.dettagli_record(tabella)
                cmbmagazzino.Text = tabella.denominazione
                'dettagli magazzini
                info_magazzino_carico.fk_magazzino = tabella.id_magazzino
                ' The same warehouse id is used for unloading and loading. A run therefore moves
                ' stock between lots inside one warehouse.
                info_magazzino_scarico.fk_magazzino = tabella.id_magazzino
                cmbmagazzino.Text = tabella.denominazione
            End If
            ' The dialog is closed whether the user confirmed or cancelled.
            vista_lista_magazzini.Close()
            vista_lista_magazzini = Nothing
        Catch ex As Exception
            ' Resetting to 0 stops a half-applied choice from being saved, because the save
            ' handler rejects a zero warehouse.
            info_magazzino_carico.fk_magazzino = 0
            info_magazzino_scarico.fk_magazzino = 0
        End Try
    End Sub

    ''' <summary>
    ''' Adds source lots to dtgrid. The lot list opens with its checkbox column 16 and an extra
    ''' toolbar button shown, and every ticked row whose lot has no packaging becomes one grid row
    ''' here.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try

            'carica tutto il lotto
            Dim tabella As tabella_lotti

            Dim vista_lista_lotti As New view_lista_lotti
            ' Column 16 of the lot list is the tick box read below, so it has to be visible for
            ' the user to select several lots at once.
            vista_lista_lotti.dtgrid.Columns(16).Visible = True
            vista_lista_lotti.ToolStripButton6.Visible = True

            Dim c As Boolean

            ' First pass only checks whether at least one row is ticked. c is set through numeric
            ' 0/1 values, which convert to False/True.
            If vista_lista_lotti.ShowDialog = DialogResult.OK Then
                c = 0
                For j = 0 To vista_lista_lotti.dtgrid.Rows.Count - 1
                    If vista_lista_lotti.dtgrid.Item(16, j).Value = True Then
                        c = 1
                    End If
                Next
                ' With nothing ticked, the handler stops before any row is added to dtgrid.
                If c = 0 Then
                    MsgBox("Attenzione non è stato selezionato nessun lotto", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If

                ' Second pass: each ticked row is looked up by its id in column 0 and reloaded
                ' from the lot table, so the grid shows stored values and not just the list's
                ' copy.
                For i = 0 To vista_lista_lotti.dtgrid.Rows.Count - 1
                    If vista_lista_lotti.dtgrid.Item(16, i).Value = True Then
                        tabella = New tabella_lotti
                        tabella.id_lotto_indice = vista_lista_lotti.dtgrid.Item(0, i).Value
                        ' ultimo_id_lotto is overwritten on every ticked row, so after the loop it
                        ' holds the id of the last ticked lot processed.
                        ultimo_id_lotto = tabella.id_lotto_indice
                        Dim manager As New manager_tabella_lotti(stringa_di_connesione)
                        tabella = manager.dettagli_record(tabella)
                        manager = Nothing
                        If Not IsNothing(tabella) Then
                            ' Lots with a packaging id other than 0 are skipped without a message.
                            ' Only loose lots can be used as sources here.
                            If tabella.fk_imballo = 0 Then
                                ' Fixes the column layout used by the rest of the form: 0 lot id,
                                ' 2 code, 5 vintage, 8 quantity from list column 8, 11 article id,
                                ' 13 supplier, 14 fondo, 15 packaging, 16 processed quantity, 17
                                ' loss, 18 doc number, 19 doc date. Column 16 starts equal to
                                ' column 8 and column 17 starts at 0. For example, a list quantity
                                ' of 120 gives 120 in column 8, 120 in column 16 and 0 in column
                                ' 17.
                                Me.dtgrid.Rows.Add(tabella.id_lotto_indice, tabella.data_creazione, tabella.codice_lotto, tabella.descrizione_articolo, tabella.descrizione_cultivar, tabella.annata, tabella.data_scadenza, tabella.data_ultima_operazione, vista_lista_lotti.dtgrid.Item(8, i).Value, "", "", tabella.fk_articolo, tabella.codice_lotto_per_etichetta, tabella.fk_fornitore, tabella.fkfondo_1, tabella.fk_imballo, vista_lista_lotti.dtgrid.Item(8, i).Value, 0, tabella.numero_documento, tabella.data_documento)
                                tabella = Nothing
                            End If
                        End If
                    End If
                Next
                vista_lista_lotti.Close()
                vista_lista_lotti = Nothing
                ' Refreshes the totals line after the new rows. Any exception in this handler ends
                ' it with no message, and rows already added stay in the grid.
                totale()
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Picks the cause from a list. Only causes that both unload and load are accepted, and the
    ''' chosen id is written to both movement templates. If the cause names a destination article,
    ''' that article's fields are copied into the load template.
    ''' </summary>
    Private Sub btncercanom_Click(sender As Object, e As EventArgs) Handles btncercanom.Click
        Dim vista_lista_nom_sian As New view_lista_nomeclatore_sian
        'carico il tipo movimento per vedere se e uno scarico oppure un carico
        If vista_lista_nom_sian.ShowDialog = DialogResult.OK Then
            Dim tabella_nom As New tabella_nomeclatore_magazzino
            ' Id and code are cleared first. dettagli_record then fills the record from the id
            ' read out of column 0 of the picker's current row.
            tabella_nom.id_nomeclatore = 0
            tabella_nom.codice = ""
            Dim manager As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            tabella_nom.id_nomeclatore = vista_lista_nom_sian.dtgrid.Item(0, vista_lista_nom_sian.dtgrid.CurrentCell.RowIndex).Value
            ' A cause whose carico or scarico is 0 is rejected before anything is assigned, so the
            ' previous cause and templates stay as they were.
            tabella_nom = manager.dettagli_record(tabella_nom)

            ' info_nomeclatore takes the chosen record only when it both loads and unloads, so it
            ' stays in step with the text box.
            If tabella_nom.carico = 0 Or tabella_nom.scarico = 0 Then
                MsgBox("Operazione non compatibile", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            Else
                ' info_nomeclatore now refers to the loaded record itself, so later changes made
                ' through the field also change this object.
                info_nomeclatore = tabella_nom
                cmbnomeclatore.Text = info_nomeclatore.descrizione
                '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

                'carico le impostazioni standard
                info_magazzino_scarico.fk_nomeclatore = info_nomeclatore.id_nomeclatore
                ' Both sides of every pair carry the same cause id.
                info_magazzino_carico.fk_nomeclatore = info_nomeclatore.id_nomeclatore

                ' A positive fk_articolo_destinazione preselects the load article, so the user
                ' does not have to pick it by hand. The same block of article fields is copied in
                ' every picker on this form and in Button2_Click.
                If info_nomeclatore.fk_articolo_destinazione > 0 And info_nomeclatore.carico Then
                    Dim manager_art As New manager_tabella_articoli(stringa_di_connesione)
                    Dim articolo As New tabella_articoli
                    articolo.id_prodotto = info_nomeclatore.fk_articolo_destinazione
                    articolo = manager_art.dettagli_record(articolo)
                    With info_magazzino_carico
                        .fk_articolo = articolo.id_prodotto
                        .descrizione_articolo = articolo.descrizione
                        .um = articolo.descrizione_um
                        '''''''''''''''''''''sian'''''''''''''''''''
                        .fk_categoria_sian = articolo.fk_categoria_sian
                        .fk_origine_sian = articolo.fk_origine_sian
                        .descrizione_origine_specifica_sian = articolo.descrizione_origine_specifica_sian
                        .prima_spremitura = articolo.prima_spremitura
                        .estratto_freddo = articolo.estratto_a_freddo
                        .biologico = articolo.biologico
                        .fk_cultivar = articolo.fk_cultivar
                        .conto_terzi = articolo.conto_terzi
                        .in_conversione = articolo.in_conversione
                        .fk_registro = articolo.fkregistro
                    End With

                    ' The text box shows the description alone, or the description with the
                    ' cultivar on a second line when one is set.
                    cmbartcarico.Text = articolo.descrizione
                    If articolo.descrizione_cultivar <> "" Then
                        cmbartcarico.Text = articolo.descrizione & vbCrLf & "Varietà: " & articolo.descrizione_cultivar
                    End If
                End If
                cmbnomeclatore.Focus()
            End If
        End If
        ' This runs after a confirmed choice and also after a cancelled dialog, using whichever
        ' cause is current. A packaging cause always asks for the product to load, and that
        ' product overrides any article set from fk_articolo_destinazione above.
        If info_nomeclatore.confezionamento = True Then
            ' Same product picker and field copy as cercaarticolo_caricoF11. Only the load
            ' template changes, because the unload side takes its article from each grid row.
            Dim vista_lista_prodotti As New view_lista_prodotti_sian
            If vista_lista_prodotti.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim manager_articolo As New manager_tabella_articoli(stringa_di_connesione)
                Dim articolo As New tabella_articoli
                articolo.id_prodotto = vista_lista_prodotti.dtgrid.Item(0, vista_lista_prodotti.dtgrid.CurrentCell.RowIndex).Value
                articolo = manager_articolo.dettagli_record(articolo)
                With info_magazzino_carico
                    .fk_articolo = articolo.id_prodotto
                    .descrizione_articolo = articolo.descrizione
                    .um = articolo.descrizione_um
                    '''''''''''''''''''''sian'''''''''''''''''''
                    .fk_categoria_sian = articolo.fk_categoria_sian
                    .fk_origine_sian = articolo.fk_origine_sian
                    .descrizione_origine_specifica_sian = articolo.descrizione_origine_specifica_sian
                    .prima_spremitura = articolo.prima_spremitura
                    .estratto_freddo = articolo.estratto_a_freddo
                    .biologico = articolo.biologico
                    .fk_cultivar = articolo.fk_cultivar
                    .conto_terzi = articolo.conto_terzi
                    .in_conversione = articolo.in_conversione
                    .fk_registro = articolo.fkregistro
                End With

                cmbartcarico.Text = articolo.descrizione
                If articolo.descrizione_cultivar <> "" Then
                    cmbartcarico.Text = articolo.descrizione & vbCrLf & "Varietà: " & articolo.descrizione_cultivar
                End If
            End If
            vista_lista_prodotti.Close()
            vista_lista_prodotti = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Opens the cause detail form without waiting for it. Causes created there reach this form
    ''' only through a later search.
    ''' </summary>
    Private Sub btnaggnomeclatore_Click(sender As Object, e As EventArgs) Handles btnaggnomeclatore.Click
        Dim view_dettagli_nomeclatore As New view_dettagli_nomeclatore_sian
        view_dettagli_nomeclatore.Show()
    End Sub

    ''' <summary>
    ''' Picks the product to load, then returns focus to its text box.
    ''' </summary>
    Private Sub btnlistaartcarico_Click(sender As Object, e As EventArgs) Handles btnlistaartcarico.Click
        cercaarticolo_caricoF11()
        cmbartcarico.Focus()
    End Sub
    ''' <summary>
    ''' Copies the chosen product's identity and classification fields into the load template.
    ''' Button2_Click reloads the article by id before saving, so it is fk_articolo that matters
    ''' here. Errors, including no current row in the picker, are swallowed silently.
    ''' </summary>
    Private Sub cercaarticolo_caricoF11()
        Try
            Dim view_lista_prodotti As New view_lista_prodotti_sian
            If view_lista_prodotti.ShowDialog = DialogResult.OK Then
                Dim manager_articolo As New manager_tabella_articoli(stringa_di_connesione)
                Dim articolo As New tabella_articoli
                ' Column 0 of the product picker holds the product id.
                articolo.id_prodotto = view_lista_prodotti.dtgrid.Item(0, view_lista_prodotti.dtgrid.CurrentCell.RowIndex).Value
                articolo = manager_articolo.dettagli_record(articolo)
                With info_magazzino_carico
                    .fk_articolo = articolo.id_prodotto
                    .descrizione_articolo = articolo.descrizione
                    .um = articolo.descrizione_um
                    '''''''''''''''''''''sian'''''''''''''''''''
                    .fk_categoria_sian = articolo.fk_categoria_sian
                    .fk_origine_sian = articolo.fk_origine_sian
                    .descrizione_origine_specifica_sian = articolo.descrizione_origine_specifica_sian
                    .prima_spremitura = articolo.prima_spremitura
                    .estratto_freddo = articolo.estratto_a_freddo
                    .biologico = articolo.biologico
                    .fk_cultivar = articolo.fk_cultivar
                    .conto_terzi = articolo.conto_terzi
                    .in_conversione = articolo.in_conversione
                    .fk_registro = articolo.fkregistro
                End With

                cmbartcarico.Text = articolo.descrizione
                If articolo.descrizione_cultivar <> "" Then
                    cmbartcarico.Text = articolo.descrizione & vbCrLf & "Varietà: " & articolo.descrizione_cultivar
                End If
            End If
            view_lista_prodotti.Close()
            view_lista_prodotti = Nothing
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Opens the product maintenance form without waiting for it. The load article is not changed.
    ''' </summary>
    Private Sub btncercaartcarico_Click(sender As Object, e As EventArgs) Handles btncercaartcarico.Click
        Dim view_prodotto As New view_prodotti
        view_prodotto.Show()
    End Sub

    ''' <summary>
    ''' Builds a destination lot code from the operation date, the load article and the packaging,
    ''' and inserts a new lot record under it. The lot id then goes into the load template as
    ''' fk_lotto_confezionato. Nothing is inserted if a lot with that code already exists.
    ''' </summary>
    Private Sub GeneraLottoESalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeneraLottoESalToolStripMenuItem.Click
        ' The confirmation returns a MsgBoxResult. Any answer other than No continues.
        Dim vr As Integer : vr = MsgBox("Sei sicuro di voler generare un lotto", MsgBoxStyle.YesNo, "DrateZo")
        If vr = MsgBoxResult.No Then
            Exit Sub
        End If
        'il lotto e valido solo per l'articolo che stai caricando
        If info_nomeclatore.carico = True And info_nomeclatore.scarico = True Then
            ' For a cause that both unloads and loads, a missing packaging only triggers a
            ' warning. The user can go on and create a lot without packaging.
            If info_magazzino_carico.fkimballo = 0 Then
                Dim vr_t As Integer : vr_t = MsgBox("Attenzione non hai specificato l'imballo vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                If vr_t = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''''''
        If info_magazzino_carico.fk_articolo = 0 Then
            ' The lot code needs the article's own codice_lotto, so an article must already be
            ' chosen.
            MsgBox("Specificare prima un articolo", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim manager_lotti As New manager_tabella_lotti(stringa_di_connesione)
        ' Starts empty so the code can be built up piece by piece below.
        Dim codice_lotto As String : codice_lotto = ""
        Dim tabella_lotto As New tabella_lotti
        'carica l'articolo
        Dim tabella_art As New tabella_articoli

        ' The article is reloaded by id to get codice_lotto and descrizione_um.
        Dim manager_art As New manager_tabella_articoli(stringa_di_connesione)
        tabella_art.id_prodotto = info_magazzino_carico.fk_articolo
        tabella_art = manager_art.dettagli_record(tabella_art)
        ''''''''''''''''''''''''''''''''''''''''''''''
        Dim data_op As Date : data_op = txtdtop.Text

        ' The Date conversion just above takes txtdtop.Text as it stands; text that is not a date
        ' raises an exception, and this handler has no Try. The operation number is counted for
        ' that date text and becomes the code prefix.
        tabella_lotto.numero_operazione = manager_lotti.contatore_numero_operazione(txtdtop.Text)

        If info_nomeclatore.carico = True And info_nomeclatore.scarico = True Then
            ' Example: operation number 7 gives the prefix "L7-", while any other cause gets a
            ' plain "L".
            codice_lotto = "L" & tabella_lotto.numero_operazione & "-"
        Else
            codice_lotto = "L"
        End If

        ' Appends the date as six digits (day, month, two-digit year), then the article's
        ' codice_lotto. With article code "AB" the code becomes "L7-" plus the six date digits
        ' plus "AB".
        codice_lotto = codice_lotto & data_op.ToString("ddMMyy") & tabella_art.codice_lotto

        ' When packaging is set and found, its codice_lotto is appended last, so packaging "X"
        ' ends the example code with "ABX".
        If info_magazzino_carico.fkimballo > 0 Then
            Dim tabella_imb As New tabella_imballi
            tabella_imb.id_imballo = info_magazzino_carico.fkimballo
            Dim manager_imb As New manager_tabella_imballi(stringa_di_connesione)
            tabella_imb = manager_imb.dettagli_record(tabella_imb)
            manager_imb = Nothing
            If Not IsNothing(tabella_imb) Then
                codice_lotto = codice_lotto & tabella_imb.codice_lotto
                tabella_imb = Nothing
            End If
        End If
        ' The text box shows the code in upper case, the same form that is stored at .codice_lotto
        ' below.
        txtlottocar.Text = codice_lotto.ToUpper
        '''''''''''''''''''''''''''''''''''''''''''''''
        'imposto la tabella che conterra i dati
        Dim tabella As New tabella_lotti
        ' tabella is filled but not used afterwards; tabella_lotto is the record that gets
        ' inserted.
        tabella.codice_lotto = codice_lotto
        'carica il lotto se gia esiste
        Dim tabella_t As New tabella_lotti
        ' Looks up the code before any insert. A hit clears the destination lot from the form and
        ' the template so a duplicate code is not reused.
        tabella_t = manager_lotti.dettagli_record_per_codice_lotto(codice_lotto)
        If Not IsNothing(tabella_t) Then
            MsgBox("Attenzione questo lotto è gia stato creato", MsgBoxStyle.Exclamation, "DrateZo")
            info_magazzino_carico.fk_lotto_confezionato = 0
            txtlottocar.Text = ""
            Exit Sub
        End If
        ''''''''''''''''''''''''''''''''''''''''''
        With tabella_lotto
            ' The lot id comes from a counter kept per financial year. id_lotto_indice is the id's
            ' digits followed by the year's digits, so id 15 in year A becomes "15" followed by
            ' A's digits.
            .id_lotto = manager_lotti.contatore_record(My.Settings.anno_esercizio_incorso)
            .id_lotto_indice = CStr(.id_lotto) & CStr(My.Settings.anno_esercizio_incorso)
            .anno = My.Settings.anno_esercizio_incorso
            ' The destination lot is set on the load template before the insert result is known,
            ' and it is reset to 0 below if the insert fails.
            info_magazzino_carico.fk_lotto_confezionato = .id_lotto_indice
            .codice_lotto = codice_lotto.ToUpper
            .data_creazione = txtdtop.Text
            .fk_articolo = info_magazzino_carico.fk_articolo
            .annata = txtannatacarico.Text
            .fk_imballo = info_magazzino_carico.fkimballo
            ' The lot gets no expiry here; Nothing leaves the Date at its default value.
            .data_scadenza = Nothing
            .um = tabella_art.descrizione_um
            .fk_fornitore = 0
            .fkfondo_1 = 0
        End With

        If info_nomeclatore.carico = True And info_nomeclatore.scarico = True Then
            tabella_lotto.fk_fornitore = 0
            tabella_lotto.fkfondo_1 = 0
            ''''''''''''''''''''''''''''''''''''''''
        End If

        Dim v As Boolean
        ' inserimento_record reports success as a Boolean. On False, the code shown and the
        ' template's lot link are both cleared, so no save can refer to a lot that was not stored.
        v = manager_lotti.inserimento_record(tabella_lotto)
        If v = True Then
            MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "Messaggio")
        Else
            txtlottocar.Text = ""
            info_magazzino_carico.fk_lotto_confezionato = 0
        End If

        '''''''''''''''''''''''''''''''''''''''''''''
    End Sub

    ''' <summary>
    ''' Picks the vintage for the load side.
    ''' </summary>
    Private Sub btnannacaricocar_Click(sender As Object, e As EventArgs) Handles btnannacaricocar.Click
        cercaannata_caricoF12()
    End Sub
    ''' <summary>
    ''' Puts the chosen vintage's description into txtannatacarico. Button2_Click copies that text
    ''' into every load record, and the lot handlers store it as the lot's annata. Errors are
    ''' swallowed.
    ''' </summary>
    Private Sub cercaannata_caricoF12()
        Try
            Dim vista As New view_lista_annate
            If vista.ShowDialog = DialogResult.OK Then
                Dim tabella As New tabella_annata
                Dim manager As New manager_tabella_annata(stringa_di_connesione)
                ' Column 0 of the vintage picker holds the vintage id.
                tabella.id_annata = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                tabella = manager.dettagli_record(tabella)
                txtannatacarico.Text = tabella.descrizione_annata
            End If
            vista.Close()
            vista = Nothing
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' An empty vintage is saved as an empty annata on the load records.
    ''' </summary>
    Private Sub btnannullanncar_Click(sender As Object, e As EventArgs) Handles btnannullanncar.Click
        txtannatacarico.Text = ""
    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        carica_imballo()
    End Sub
    ''' <summary>
    ''' Sets the load packaging from a list. The picker's chkgiacvend box decides confezionato, and
    ''' that flag later tells Button2_Click whether the package quantity is booked as unloaded
    ''' packages and loaded packaging, or as loaded packages.
    ''' </summary>
    Private Sub carica_imballo()
        Try
            ' The picker is built with False as its only argument.
            Dim vista As New view_lista_imballi(False)
            If vista.ShowDialog = DialogResult.OK Then
                Dim manager As New manager_tabella_imballi(stringa_di_connesione)
                Dim tabella As New tabella_imballi
                tabella.id_imballo = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                tabella = manager.dettagli_record(tabella)
                info_magazzino_carico.fkimballo = tabella.id_imballo
                info_magazzino_carico.descrizione_imballo = tabella.descrizione_imballo
                txtimbcar.Text = tabella.descrizione_imballo
                ' confezionato follows the checkbox, so a package quantity can be booked in two
                ' ways: as colli_scarico plus carico_imballi, or as colli_carico.
                If vista.chkgiacvend.Checked = True Then
                    info_magazzino_carico.confezionato = True
                Else
                    info_magazzino_carico.confezionato = False
                End If
                ' The picker is closed only after a confirmed choice.
                vista.Close()
                vista = Nothing
            End If
        Catch ex As Exception
            ' Unlike most pickers on this form, errors here are shown to the user.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        txtimbcar.Focus()
    End Sub
    ''' <summary>
    ''' Clears the load packaging and its confezionato flag, so Button2_Click books any package
    ''' quantity as colli_carico.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        info_magazzino_carico.fkimballo = 0
        info_magazzino_carico.confezionato = False
        txtimbcar.Text = ""
    End Sub

    ''' <summary>
    ''' Creates a destination lot under a code typed by the user rather than a generated one. It
    ''' requires a load article and otherwise follows the same insert steps as
    ''' GeneraLottoESalToolStripMenuItem_Click.
    ''' </summary>
    Private Sub SalvaNuovoLottoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaNuovoLottoToolStripMenuItem.Click
        If info_magazzino_carico.fk_articolo = 0 Then
            MsgBox("Attenzione caricare prima un articolo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' As in lot generation, a missing packaging only triggers a warning, and only for a cause
        ' that both unloads and loads.
        If info_nomeclatore.carico = True And info_nomeclatore.scarico = True Then
            If info_magazzino_carico.fkimballo = 0 Then
                Dim vr_t As Integer : vr_t = MsgBox("Attenzione non hai specificato l'imballo vuoi proseguire?", MsgBoxStyle.YesNo, "DrateZo")
                If vr_t = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If

        'il lotto e valido solo per l'articolo che stai caricando
        Dim tabella_lotto As New tabella_lotti
        Dim manager_lotti As New manager_tabella_lotti(stringa_di_connesione)
        ' InputBox returns an empty string when cancelled, and the check below then does nothing.
        Dim codice_lotto As String : codice_lotto = InputBox("Assegna nuovo lotto", "DrateZo")
        If codice_lotto <> "" Then
            Dim tabella_t As New tabella_lotti
            tabella_t = manager_lotti.dettagli_record_per_codice_lotto(codice_lotto)
            ' An existing code blocks creation only for a cause that both unloads and loads. For
            ' any other cause a second lot with the same code is inserted.
            If Not IsNothing(tabella_t) Then
                If info_nomeclatore.carico = True And info_nomeclatore.scarico = True Then
                    MsgBox("Attenzione questo lotto è gia stato creato", MsgBoxStyle.Exclamation, "DrateZo")
                    info_magazzino_carico.fk_lotto_confezionato = 0
                    txtlottocar.Text = ""
                    Exit Sub
                End If
            End If
            ''''''''''''''''''''''''''''''''''''''''''
            With tabella_lotto
                ' Same id scheme as generated lots: a counter per year, with the year's digits
                ' appended to form id_lotto_indice.
                .id_lotto = manager_lotti.contatore_record(My.Settings.anno_esercizio_incorso)
                .id_lotto_indice = CStr(.id_lotto) & CStr(My.Settings.anno_esercizio_incorso)
                .anno = My.Settings.anno_esercizio_incorso
                ' The template is linked to the new id before the insert and reset below if it
                ' fails.
                info_magazzino_carico.fk_lotto_confezionato = .id_lotto_indice
                .fk_imballo = info_magazzino_carico.fkimballo
                .codice_lotto = codice_lotto
                txtlottocar.Text = codice_lotto
                .data_creazione = txtdtop.Text

                .data_scadenza = Nothing
                ' Unlike generated lots, the unit of measure is left empty and the code is stored
                ' exactly as typed, without upper-casing.
                .um = ""
                .fk_fornitore = 0
                .fkfondo_1 = 0
                .fk_articolo = info_magazzino_carico.fk_articolo
                ' The vintage comes from txtannatacarico, as in lot generation.
                .annata = txtannatacarico.Text
            End With

            ' Operation number counted for the date in txtdtop.Text, as in lot generation.
            tabella_lotto.numero_operazione = manager_lotti.contatore_numero_operazione(txtdtop.Text)

            Dim v As Boolean
            v = manager_lotti.inserimento_record(tabella_lotto)
            ' On success the link is set again to the same id. On failure both the link and the
            ' code shown are cleared.
            If v = True Then
                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                info_magazzino_carico.fk_lotto_confezionato = tabella_lotto.id_lotto_indice
            Else
                txtlottocar.Text = ""
                info_magazzino_carico.fk_lotto_confezionato = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects an existing lot as the destination.
    ''' </summary>
    Private Sub CercaLottoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CercaLottoToolStripMenuItem.Click
        cercalottoconf_caricoF10()
    End Sub

    ''' <summary>
    ''' Opens the lot list pre-filtered by the code in txtlottocar and makes the chosen lot the
    ''' destination. Its packaging, article, cultivar, vintage and, when present, supplier and fondo
    ''' are copied into the load template. There is no Try, so database errors reach the caller.
    ''' </summary>
    Private Sub cercalottoconf_caricoF10()
        Dim view_lotti As New view_lista_lotti
        view_lotti.txtcerca.Text = txtlottocar.Text

        ' A cancelled list leaves every field as it was.
        If view_lotti.ShowDialog = DialogResult.OK Then
            ' fk_recipiente is cleared as soon as a lot is confirmed, including when the lot is
            ' then rejected below.
            info_magazzino_carico.fk_recipiente = 0
            Dim tabella As New tabella_lotti
            tabella.id_lotto_indice = view_lotti.dtgrid.Item(0, view_lotti.dtgrid.CurrentCell.RowIndex).Value
            Dim manager As New manager_tabella_lotti(stringa_di_connesione)
            tabella = manager.dettagli_record(tabella)
            ' For a cause that both unloads and loads, a lot that has a supplier is refused as the
            ' destination.
            If info_nomeclatore.carico = True And info_nomeclatore.scarico = True Then
                If tabella.fk_fornitore > 0 Then
                    MsgBox("Attenzione non può essere associato un lotto con soggetto in fase di produzione", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If
            End If

            info_magazzino_carico.fk_lotto_confezionato = tabella.id_lotto_indice
            ' Column 15 of the lot list is the lot's packaging id. A nonzero value is treated as
            ' True, and the packaging is applied only when its record is found.
            If view_lotti.dtgrid.Item(15, view_lotti.dtgrid.CurrentCell.RowIndex).Value Then
                Dim tabella_i As New tabella_imballi
                Dim manager_i As New manager_tabella_imballi(stringa_di_connesione)
                tabella_i.id_imballo = view_lotti.dtgrid.Item(15, view_lotti.dtgrid.CurrentCell.RowIndex).Value
                tabella_i = manager_i.dettagli_record(tabella_i)
                manager_i = Nothing
                If Not IsNothing(tabella_i) Then
                    info_magazzino_carico.fkimballo = view_lotti.dtgrid.Item(15, view_lotti.dtgrid.CurrentCell.RowIndex).Value
                    txtimbcar.Text = tabella_i.descrizione_imballo
                    tabella_i = Nothing
                End If
            End If
            ' Article, cultivar and vintage follow the chosen lot, so later loads go into that lot
            ' with matching identity.
            info_magazzino_carico.fk_articolo = tabella.fk_articolo
            info_magazzino_carico.fk_cultivar = tabella.fk_cultivar
            info_magazzino_carico.annata = tabella.annata
            txtannatacarico.Text = tabella.annata
            ' Supplier and fondo are copied only when the lot has a supplier. Otherwise the values
            ' already in the template are kept.
            If tabella.fk_fornitore > 0 Then
                info_magazzino_carico.fk_anagrafica = tabella.fk_fornitore
                info_magazzino_carico.fkfondo = tabella.fkfondo_1
            End If
            txtlottocar.Text = tabella.codice_lotto
            txtannatacarico.Text = tabella.annata
            ' The article record is reloaded so the classification fields in the template match
            ' the lot's article and not an earlier choice.
            If tabella.fk_articolo > 0 Then
                Dim manager_t As New manager_tabella_articoli(stringa_di_connesione)
                Dim tabella_t As New tabella_articoli
                tabella_t.id_prodotto = tabella.fk_articolo
                tabella_t = manager_t.dettagli_record(tabella_t)
                With info_magazzino_carico
                    .fk_articolo = tabella_t.id_prodotto
                    .descrizione_articolo = tabella_t.descrizione
                    '''''''''''''''''''''sian'''''''''''''''''''
                    .fk_categoria_sian = tabella_t.fk_categoria_sian
                    .fk_origine_sian = tabella_t.fk_origine_sian
                    .descrizione_origine_specifica_sian = tabella_t.descrizione_origine_specifica_sian
                    .prima_spremitura = tabella_t.prima_spremitura
                    .estratto_freddo = tabella_t.estratto_a_freddo
                    .biologico = tabella_t.biologico
                    .fk_cultivar = tabella_t.fk_cultivar
                    .conto_terzi = tabella_t.conto_terzi
                    .in_conversione = tabella_t.in_conversione
                    .fk_registro = tabella_t.fkregistro
                End With
                cmbartcarico.Text = tabella_t.descrizione
                If tabella_t.descrizione_cultivar <> "" Then
                    cmbartcarico.Text = tabella_t.descrizione & vbCrLf & "Varietà: " & tabella_t.descrizione_cultivar
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the destination lot. Button2_Click will then refuse to save until another lot is set.
    ''' </summary>
    Private Sub annullalotto_Click(sender As Object, e As EventArgs) Handles annullalotto.Click
        info_magazzino_carico.fk_lotto_confezionato = 0
        txtlottocar.Text = ""
    End Sub

    ''' <summary>
    ''' The default warehouse and today's date are in place before the user does anything.
    ''' </summary>
    Private Sub view_avvio_per_lavorazioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        carica_magazzino_predefinito()
        ' The date is stored as text, and every handler converts it back from txtdtop.Text when
        ' saving.
        txtdtop.Text = Date.Today
    End Sub
    ''' <summary>
    ''' Applies the warehouse marked as default to both templates, or zero and an empty text when
    ''' none exists.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()
        Dim tabella As New tabella_magazzini
        Dim manager As New manager_tabella_magazzini(stringa_di_connesione)
        ' record_predefinito returns Nothing when no warehouse is marked as default, which is
        ' handled below.
        tabella = manager.record_predefinito
        If Not IsNothing(tabella) Then
            info_magazzino_carico.fk_magazzino = tabella.id_magazzino
            info_magazzino_scarico.fk_magazzino = tabella.id_magazzino
            cmbmagazzino.Text = tabella.denominazione
        Else
            info_magazzino_carico.fk_magazzino = 0
            info_magazzino_scarico.fk_magazzino = 0
            cmbmagazzino.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Recalculates the totals line from the grid: the sum of processed quantities in column 16 and
    ''' of losses in column 17.
    ''' </summary>
    Private Sub totale()
        Dim at As Double : at = 0
        Dim bt As Double : bt = 0
        txttotale.Text = ""
        For i = 0 To dtgrid.Rows.Count - 1
            ' Non-numeric cells are written back to the grid as 0, so the totals and the save
            ' handler always read numbers.
            If Not IsNumeric(dtgrid.Item(16, i).Value) Then
                dtgrid.Item(16, i).Value = 0
            End If
            If Not IsNumeric(dtgrid.Item(17, i).Value) Then
                dtgrid.Item(17, i).Value = 0
            End If
            ' Example: rows (100 processed, 5 loss) and (50, 0) give "Totale Lavorazione: 150
            ' Perdita: 5". A negative loss lowers the loss total.
            at = at + dtgrid.Item(16, i).Value
            bt = bt + dtgrid.Item(17, i).Value
        Next
        txttotale.Text = "Totale Lavorazione: " & at & " Perdita: " & bt
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Validate commits a cell that is still being edited, so its value and the CellEndEdit
        ' recalculation are in place before the rows are read.
        Me.Validate()

        Dim manager_mag As manager_tabella_movimenti_magazzino
        ' Saves the run. After the checks, each grid row with available quantity becomes an unload
        ' from its source lot and a load into the destination lot, linked by a shared operation
        ' number and by each other's ids. A positive loss adds a separate waste unload.
        Dim vr As Integer : vr = MsgBox("Sei sicuro di voler eseguire l'operazione", MsgBoxStyle.YesNo, "DrateZo")
        If vr = MsgBoxResult.No Then
            Exit Sub
        End If
        'verifica articoli e lotti
        If cmbnomeclatore.Text = "" Then
            ' Only the cause text is checked here; the cause id itself is not checked again.
            MsgBox("Specificare la causale dell'operazione", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' The destination lot is checked through its text box, which every lot handler clears
        ' whenever it clears the lot link.
        If txtlottocar.Text = "" Then
            MsgBox("Specificare un lotto di lavorazione", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        ' A missing or non-numeric package quantity is treated as 0.
        If Not IsNumeric(txtqtacl.Text) Then
            txtqtacl.Text = 0
        End If

        If dtgrid.Rows.Count = 0 Then
            MsgBox("Specificare i lotti da scaricare", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If

        ' The manager is created before the warehouse check; a zero warehouse still stops the save
        ' before anything is written.
        manager_mag = New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        If info_magazzino_carico.fk_magazzino = 0 Then
            MsgBox("Specificare il magazzino", MsgBoxStyle.Exclamation, "Errore")
            Exit Sub
        End If
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        'effettua gli scarichi e i carichi da smistare
        For i = 0 To dtgrid.Rows.Count - 1
            ' Columns 8, 16 and 17 are normalised to numbers before they are compared or copied.
            If Not IsNumeric(dtgrid.Item(8, i).Value) Then
                dtgrid.Item(8, i).Value = 0
            End If
            If Not IsNumeric(dtgrid.Item(16, i).Value) Then
                dtgrid.Item(16, i).Value = 0
            End If
            If Not IsNumeric(dtgrid.Item(17, i).Value) Then
                dtgrid.Item(17, i).Value = 0
            End If
            'scarica
            If dtgrid.Item(8, i).Value > 0 Then
                ' Only rows with available quantity in column 8 greater than 0 are written. Other
                ' rows are skipped silently and disappear when the grid is cleared at the end.
                With info_magazzino_scarico
                    .anno = My.Settings.anno_esercizio_incorso
                    ' Each record's id comes from a contatore_record call per financial year. The
                    ' unload takes its id first, and the load and any waste record each make their
                    ' own call.
                    .id_magazzino = manager_mag.contatore_record(My.Settings.anno_esercizio_incorso)
                    'qui bisogna caricare l'articolo del lotto perche il dtgrid porta le giacenze
                    'in ogni caso l'articolo della riga e uguale al prodotto_finito_riga quindi e indifferente
                    Dim tabella_art As New tabella_articoli
                    Dim manager_art As New manager_tabella_articoli(stringa_di_connesione)
                    ' The unload article is the source lot's article from column 11, reloaded for
                    ' its classification fields and unit.
                    tabella_art.id_prodotto = CInt(dtgrid.Item(11, i).Value)
                    tabella_art = manager_art.dettagli_record(tabella_art)
                    .fk_articolo = CInt(dtgrid.Item(11, i).Value)
                    .descrizione_articolo = tabella_art.descrizione


                    .fk_categoria_sian = tabella_art.fk_categoria_sian
                    .fk_origine_sian = tabella_art.fk_origine_sian
                    .descrizione_origine_specifica_sian = tabella_art.descrizione_origine_specifica_sian
                    .prima_spremitura = tabella_art.prima_spremitura
                    .estratto_freddo = tabella_art.estratto_a_freddo
                    .biologico = tabella_art.biologico
                    .fk_cultivar = tabella_art.fk_cultivar
                    .conto_terzi = tabella_art.conto_terzi
                    .in_conversione = tabella_art.in_conversione
                    .fk_registro = tabella_art.fkregistro

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''
                    .um = tabella_art.descrizione_um
                    tabella_art = Nothing
                    manager_art = Nothing
                    .numero_operazioni_sian = 0
                    ' The operation number is counted once per row here and reused by the load
                    ' side, which ties the two records together.
                    .numero_operazione = manager_mag.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
                    'cambiato perche da problemi nella dichiarazione sian
                    .codice_lotto = ""
                    ' Operation date from the form, document date and number from the row (columns
                    ' 19 and 18), vintage from the row's lot.
                    .data_operazione = txtdtop.Text
                    .data_documento = dtgrid.Item(19, i).Value
                    .numero_documento = dtgrid.Item(18, i).Value
                    .annata = dtgrid.Item(5, i).Value
                    .carico = 0
                    ' The unloaded amount is the processed quantity in column 16, not the
                    ' available quantity in column 8.
                    .scarico = dtgrid.Item(16, i).Value
                    .annotazioni = ""
                    ' The unload records which source lot it comes from (column 0) and which
                    ' destination lot it feeds.
                    .fk_lotto_confezionato = dtgrid.Item(0, i).Value
                    .fk_lotto_confezionamento_destinazione = info_magazzino_carico.fk_lotto_confezionato
                    .fk_anagrafica = dtgrid.Item(13, i).Value
                    .fkfondo = dtgrid.Item(14, i).Value
                    .fkimballo = dtgrid.Item(15, i).Value
                End With
                ' The load side keeps the destination lot, article and packaging set on the form.
                ' Only its per-row fields are refreshed here.
                With info_magazzino_carico
                    .anno = My.Settings.anno_esercizio_incorso
                    .id_magazzino = manager_mag.contatore_record(My.Settings.anno_esercizio_incorso)
                    ' Same operation number as the unload of this row.
                    .numero_operazione = info_magazzino_scarico.numero_operazione

                    'qui bisogna caricare l'articolo del lotto perche il dtgrid porta le giacenze
                    'in ogni caso l'articolo della riga e uguale al prodotto_finito_riga quindi e indifferente
                    If .fk_articolo > 0 Then
                        ' The destination article is reloaded on each row, so changes to the
                        ' article record since it was picked are used.
                        Dim tabella_art As New tabella_articoli
                        Dim manager_art As New manager_tabella_articoli(stringa_di_connesione)
                        tabella_art.id_prodotto = .fk_articolo
                        tabella_art = manager_art.dettagli_record(tabella_art)
                        .fk_articolo = tabella_art.id_prodotto
                        .descrizione_articolo = tabella_art.descrizione

                        .fk_categoria_sian = tabella_art.fk_categoria_sian
                        .fk_origine_sian = tabella_art.fk_origine_sian
                        .descrizione_origine_specifica_sian = tabella_art.descrizione_origine_specifica_sian
                        .prima_spremitura = tabella_art.prima_spremitura
                        .estratto_freddo = tabella_art.estratto_a_freddo
                        .biologico = tabella_art.biologico
                        .fk_cultivar = tabella_art.fk_cultivar
                        .conto_terzi = tabella_art.conto_terzi
                        .in_conversione = tabella_art.in_conversione
                        .fk_registro = tabella_art.fkregistro
                        .um = tabella_art.descrizione_um
                        tabella_art = Nothing
                        manager_art = Nothing
                    End If

                    .codice_lotto = ""
                    .data_operazione = txtdtop.Text
                    .data_documento = dtgrid.Item(19, i).Value
                    .numero_documento = dtgrid.Item(18, i).Value
                    ' The vintage comes from the form's vintage box, not from the source row.
                    .annata = txtannatacarico.Text
                    ' The loaded amount equals the unloaded amount, so the loss in column 17 is
                    ' not loaded anywhere. Example: 120 available, 100 processed gives unload 100,
                    ' load 100, and loss 20 handled below.
                    .carico = dtgrid.Item(16, i).Value
                    .scarico = 0
                    .annotazioni = ""
                    ' The unload template was just given this row's lot id, so the load record
                    ' points back to the source lot of this row.
                    .fk_lotto_confezionamento_destinazione = info_magazzino_scarico.fk_lotto_confezionato
                    .fk_anagrafica = dtgrid.Item(13, i).Value
                    .fkfondo = dtgrid.Item(14, i).Value
                End With
                ' Package quantities go only with the first grid row, so they are booked once per
                ' run. If row 0 is skipped because its column 8 is not above 0, no package
                ' quantity is booked.
                If i = 0 Then
                    ' With confezionato, the quantity counts as unloaded packages and as loaded
                    ' packaging; without it, as loaded packages.
                    If info_magazzino_carico.confezionato = True Then
                        info_magazzino_carico.colli_scarico = txtqtacl.Text
                        info_magazzino_carico.carico_imballi = txtqtacl.Text
                        info_magazzino_carico.colli_carico = 0
                        info_magazzino_carico.scarico_imballi = 0
                    Else
                        info_magazzino_carico.colli_scarico = 0
                        info_magazzino_carico.colli_carico = txtqtacl.Text
                        info_magazzino_carico.carico_imballi = 0
                        info_magazzino_carico.scarico_imballi = 0
                    End If
                Else
                    ' Every row after the first books no packages and clears confezionato. The
                    ' flag stays False on the template afterwards.
                    info_magazzino_carico.colli_scarico = 0
                    info_magazzino_carico.colli_carico = 0

                    info_magazzino_carico.scarico_imballi = 0
                    info_magazzino_carico.carico_imballi = 0
                    info_magazzino_carico.confezionato = False
                End If
                ' Each record stores the other's id in id_operazione_precedente, so either side of
                ' the pair can find its partner.
                info_magazzino_scarico.id_operazione_precedente = info_magazzino_carico.id_magazzino
                info_magazzino_carico.id_operazione_precedente = info_magazzino_scarico.id_magazzino
                Dim v As Boolean
                ' Both records go in one call, and a single Boolean reports whether the pair was
                ' stored.
                v = manager_mag.inserimento_record(info_magazzino_scarico, info_magazzino_carico)
                ' The waste record is written only when the pair insert succeeded and column 17 is
                ' above zero. A failed pair stops the run with a message, removing only the rows
                ' already handled from the grid.
                If v = True Then
                    'controlla se ho una numero sfuso e allora aumenta il magazzino altrimenti lascia
                    If dtgrid.Item(17, i).Value > 0 Then
                        '''''''''''''''''''''''''''''''''''
                        Dim tabella_l As New tabella_movimenti_magazzino
                        ' Waste record: a further unload of the loss from column 17, taken from
                        ' the same source lot, with no destination lot and no document.
                        With tabella_l
                            .anno = My.Settings.anno_esercizio_incorso
                            .id_magazzino = manager_mag.contatore_record(My.Settings.anno_esercizio_incorso)
                            ' The waste unload uses the fixed cause id -19 instead of the form's
                            ' cause.
                            .fk_nomeclatore = -19
                            .fk_magazzino = info_magazzino_carico.fk_magazzino

                            Dim tabella_art As New tabella_articoli
                            Dim manager_art As New manager_tabella_articoli(stringa_di_connesione)
                            tabella_art.id_prodotto = CInt(dtgrid.Item(11, i).Value)
                            tabella_art = manager_art.dettagli_record(tabella_art)
                            .fk_articolo = CInt(dtgrid.Item(11, i).Value)
                            .descrizione_articolo = tabella_art.descrizione

                            .fk_categoria_sian = tabella_art.fk_categoria_sian
                            .fk_origine_sian = tabella_art.fk_origine_sian
                            .descrizione_origine_specifica_sian = tabella_art.descrizione_origine_specifica_sian
                            .prima_spremitura = tabella_art.prima_spremitura
                            .estratto_freddo = tabella_art.estratto_a_freddo
                            .biologico = tabella_art.biologico
                            .fk_cultivar = tabella_art.fk_cultivar
                            .conto_terzi = tabella_art.conto_terzi
                            .in_conversione = tabella_art.in_conversione
                            .fk_registro = tabella_art.fkregistro

                            ''''''''''''''''''''''''''''''''''''''''''''''''''''
                            .um = tabella_art.descrizione_um
                            tabella_art = Nothing
                            manager_art = Nothing
                            .numero_operazioni_sian = 0
                            .numero_operazione = manager_mag.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
                            'cambiato perche da problemi nella dichiarazione sian
                            .codice_lotto = ""
                            .data_operazione = txtdtop.Text
                            .data_documento = Nothing
                            .numero_documento = ""
                            .annata = dtgrid.Item(5, i).Value
                            .carico = 0
                            ' The waste unload amount is the loss in column 17. Continuing the
                            ' example, 20.
                            .scarico = dtgrid.Item(17, i).Value
                            If .fkimballo > 0 Then
                                .fkimballo = dtgrid.Item(17, i).Value
                            End If
                            .annotazioni = ""
                            .fk_lotto_confezionato = dtgrid.Item(0, i).Value
                            .fk_lotto_confezionamento_destinazione = 0
                            .fk_anagrafica = dtgrid.Item(13, i).Value
                            .fkfondo = dtgrid.Item(14, i).Value
                            ' The packaging is taken from the row's column 15, as on the unload
                            ' side.
                            .fkimballo = dtgrid.Item(15, i).Value
                        End With

                        ' A failed waste insert is reported but does not stop the loop, so the
                        ' pair stays saved and the next rows are still processed.
                        If manager_mag.inserimento_record(tabella_l, Nothing) = False Then
                            MsgBox("Scarto non registrato per il lotto " & dtgrid.Item(2, i).Value, MsgBoxStyle.Critical, "DrateZo")
                        End If
                        tabella_l = Nothing
                    End If
                Else
                    ' A failed pair stops the run at row i, and nothing is written for that row or
                    ' any later one.
                    MsgBox("Operazione non registrata per il lotto " & dtgrid.Item(2, i).Value, MsgBoxStyle.Critical, "DrateZo")
                    ' Rows are removed from the highest index down so the lower indexes stay
                    ' valid. If the failure happens at i = 3, rows 2, 1 and 0 go, and the failed
                    ' row becomes row 0 for a retry.
                    For k As Integer = i - 1 To 0 Step -1
                        dtgrid.Rows.RemoveAt(k)
                    Next
                    ' The packages went with the first row, already saved: a retry books none.
                    If i > 0 Then txtqtacl.Text = 0
                    ' The totals now reflect only the rows still to be saved.
                    totale()
                    Exit Sub
                End If
            End If
        Next
        ' The grid is cleared and the form disposed once every pair has been saved.
        dtgrid.Rows.Clear()
        ' After a full run the form closes, so the same rows cannot be saved twice.
        txttotale.Text = ""
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Picks the operation date from a calendar.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        data_operazioneF2()
    End Sub
    ''' <summary>
    ''' Writes the calendar's selected date into txtdtop, where every save and lot handler reads it.
    ''' The calendar is disposed either way, and errors are swallowed.
    ''' </summary>
    Private Sub data_operazioneF2()
        Try
            Dim vista_calendario As New view_calendario
            If vista_calendario.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdtop.Text = vista_calendario.dataselezionata
            End If
            vista_calendario.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets the cause by typing its code.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        carica_nomeclatore_f1()
    End Sub
    ''' <summary>
    ''' Looks up a cause by its typed code and applies it as btncercanom_Click does: both directions
    ''' are required, the id goes to both templates, and the destination article and packaging
    ''' product picker follow. An unknown code clears the cause text. Errors are shown to the user.
    ''' </summary>
    Private Sub carica_nomeclatore_f1()
        Try
            ' An empty or cancelled input skips the lookup, but the packaging check below still
            ' runs with the current cause.
            Dim codice_nom As String : codice_nom = InputBox("Inserisci codice", "Nomeclatore", "")
            If codice_nom <> "" Then
                ' The current cause's id and code are cleared before the lookup, so every exit
                ' below leaves info_nomeclatore with id 0 and an empty code.
                info_nomeclatore.id_nomeclatore = 0
                info_nomeclatore.codice = ""
                Dim tabella As New tabella_nomeclatore_magazzino

                Dim manager As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                tabella.codice = codice_nom
                ' cerca_percodice makes dettagli_record search by codice instead of by id.
                tabella.cerca_percodice = True

                tabella = manager.dettagli_record(tabella)
                ' AndAlso keeps a missing record out of this test; that case goes to the Else
                ' branch below. A found cause must have both carico and scarico True.
                If Not IsNothing(tabella) AndAlso (Not tabella.carico Or Not tabella.scarico) Then
                    MsgBox("Operazione non compatibile", MsgBoxStyle.Exclamation, "DrateZo")
                    Exit Sub
                End If
                If Not IsNothing(tabella) Then
                    cmbnomeclatore.Text = tabella.descrizione

                    info_nomeclatore = tabella
                    'carico le impostazioni standard
                    info_magazzino_scarico.fk_nomeclatore = info_nomeclatore.id_nomeclatore
                    info_magazzino_carico.fk_nomeclatore = info_nomeclatore.id_nomeclatore

                    ' A positive destination article is copied into the load template, as in
                    ' btncercanom_Click.
                    If info_nomeclatore.fk_articolo_destinazione > 0 And info_nomeclatore.carico Then
                        Dim manager_art As New manager_tabella_articoli(stringa_di_connesione)
                        Dim articolo As New tabella_articoli
                        articolo.id_prodotto = info_nomeclatore.fk_articolo_destinazione
                        articolo = manager_art.dettagli_record(articolo)
                        With info_magazzino_carico
                            .fk_articolo = articolo.id_prodotto
                            .descrizione_articolo = articolo.descrizione
                            .um = articolo.descrizione_um
                            '''''''''''''''''''''sian'''''''''''''''''''
                            .fk_categoria_sian = articolo.fk_categoria_sian
                            .fk_origine_sian = articolo.fk_origine_sian
                            .descrizione_origine_specifica_sian = articolo.descrizione_origine_specifica_sian
                            .prima_spremitura = articolo.prima_spremitura
                            .estratto_freddo = articolo.estratto_a_freddo
                            .biologico = articolo.biologico
                            .fk_cultivar = articolo.fk_cultivar
                            .conto_terzi = articolo.conto_terzi
                            .in_conversione = articolo.in_conversione
                            .fk_registro = articolo.fkregistro
                        End With


                        cmbartcarico.Text = articolo.descrizione
                        If articolo.descrizione_cultivar <> "" Then
                            cmbartcarico.Text = articolo.descrizione & vbCrLf & "Varietà: " & articolo.descrizione_cultivar
                        End If
                    End If
                Else
                    ' Not found: the cause text box is emptied. Button2_Click checks that text
                    ' box, so it will not save until a cause is set again.
                    info_nomeclatore.id_nomeclatore = 0
                    info_nomeclatore.codice = ""
                    cmbnomeclatore.Text = ""
                    MsgBox("Codice non trovato", MsgBoxStyle.Exclamation, "Errore")
                End If
            End If
            ' This runs whenever the current cause has confezionamento set, even if no new code
            ' was entered, and the chosen product overrides the load article.
            If info_nomeclatore.confezionamento = True Then
                Dim vista_lista_prodotti As New view_lista_prodotti_sian
                If vista_lista_prodotti.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim manager_articolo As New manager_tabella_articoli(stringa_di_connesione)
                    Dim articolo As New tabella_articoli
                    articolo.id_prodotto = vista_lista_prodotti.dtgrid.Item(0, vista_lista_prodotti.dtgrid.CurrentCell.RowIndex).Value
                    articolo = manager_articolo.dettagli_record(articolo)
                    With info_magazzino_carico
                        .fk_articolo = articolo.id_prodotto
                        .descrizione_articolo = articolo.descrizione
                        .um = articolo.descrizione_um
                        '''''''''''''''''''''sian'''''''''''''''''''
                        .fk_categoria_sian = articolo.fk_categoria_sian
                        .fk_origine_sian = articolo.fk_origine_sian
                        .descrizione_origine_specifica_sian = articolo.descrizione_origine_specifica_sian
                        .prima_spremitura = articolo.prima_spremitura
                        .estratto_freddo = articolo.estratto_a_freddo
                        .biologico = articolo.biologico
                        .fk_cultivar = articolo.fk_cultivar
                        .conto_terzi = articolo.conto_terzi
                        .in_conversione = articolo.in_conversione
                        .fk_registro = articolo.fkregistro
                    End With

                    cmbartcarico.Text = articolo.descrizione
                    If articolo.descrizione_cultivar <> "" Then
                        cmbartcarico.Text = articolo.descrizione & vbCrLf & "Varietà: " & articolo.descrizione_cultivar
                    End If
                End If
            End If
            ' Focus goes back to the cause box whether or not anything changed.
            cmbnomeclatore.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Removes the current grid row after confirmation, and refreshes the totals whether or not a
    ''' row was removed.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim vr As Integer
            vr = MsgBox("Sei sicuro di voler eliminare il record selezionato?", MsgBoxStyle.YesNo, "DrateZo")
            If vr = MsgBoxResult.Yes Then
                ' Errors such as having no current row are swallowed.
                dtgrid.Rows.Remove(dtgrid.CurrentRow)
            End If
            totale()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Picks the warehouse for both movement templates.
    ''' </summary>
    Private Sub btnaggmag_Click(sender As Object, e As EventArgs) Handles btnaggmag.Click
        caricamagctrl()
    End Sub

    ''' <summary>
    ''' Opens the lot form modally with three zero arguments. Nothing from it is read back into this
    ''' form.
    ''' </summary>
    Private Sub CreaLottoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreaLottoToolStripMenuItem.Click
        Dim vista_lotti As New view_lotti(0, 0, 0)
        vista_lotti.ShowDialog()
    End Sub

    ''' <summary>
    ''' After any cell edit in a row, recalculates that row's loss as available quantity (column 8)
    ''' minus processed quantity (column 16), then the totals.
    ''' </summary>
    Private Sub dtgrid_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit
        If Not IsNumeric(dtgrid.Item(8, e.RowIndex).Value) Then
            dtgrid.Item(8, e.RowIndex).Value = 0
        End If
        If Not IsNumeric(dtgrid.Item(16, e.RowIndex).Value) Then
            dtgrid.Item(16, e.RowIndex).Value = 0
        End If
        If Not IsNumeric(dtgrid.Item(17, e.RowIndex).Value) Then
            dtgrid.Item(17, e.RowIndex).Value = 0
        End If
        ' Non-numeric cells were set to 0 above, so these Double conversions succeed.
        Dim vget As Double : vget = dtgrid.Item(8, e.RowIndex).Value
        Dim vrcv As Double : vrcv = dtgrid.Item(16, e.RowIndex).Value
        ' Example: 120 available and 100 processed give a loss of 20. Processing 130 gives -10,
        ' which counts in the totals but is never written as a waste unload, since Button2_Click
        ' writes waste only above 0.
        dtgrid.Item(17, e.RowIndex).Value = vget - vrcv
        totale()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
End Class
