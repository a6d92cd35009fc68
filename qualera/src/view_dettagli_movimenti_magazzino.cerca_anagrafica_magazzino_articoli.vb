' Lets the warehouse movement detail form fill its two movement records, info_magazzino_carico for
' the loading side and info_magazzino_scarico for the unloading side, from modal lookup lists.
' Each lookup opens a list form with ShowDialog, reads the id from column 0 of the grid's current
' row, loads the full record with dettagli_record through a manager built on
' stringa_di_connesione, then copies fields into one or both records and mirrors them into the
' textboxes. Subject, principal and warehouse choices go to both records. Article, packaging and
' vintage choices go to one side only, and only while that side's panel (piccarico or picscarico)
' is visible. Subject and article choices are first checked against the current info_nomeclatore
' codes; a rejected subject has its key reset to 0, and a rejected article leaves the record
' unchanged.
Imports ixtelio

Partial Public Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks the subject for the movement. After the user confirms a row in view_lista_anagrafica,
    ''' the full anagrafica record is loaded and checked against info_nomeclatore.codice_sian. On
    ''' success its id, name, code and invoice flags are copied into both records, and any plot
    ''' (fondo) data chosen earlier is cleared.
    ''' </summary>
    Private Sub carica_anagraficaf4()
        Try
            'Viene richiamata la form di ricerca anagrafica...
            Dim form_lista_anagrafica As New view_lista_anagrafica()
            If (form_lista_anagrafica.ShowDialog() = DialogResult.OK) Then

                'Viene poi popolato l'oggetto anagrafica con le informazioni selezionate...
                Dim manager_anagrafica As New manager_tabella_anagrafica(stringa_di_connesione)
                Dim info_anagrafica As New tabella_anagrafica
                ' Column 0 of the selected row holds the id, and dettagli_record returns the
                ' filled record, which replaces the key object. If the grid has no current cell,
                ' the exception ends in the Catch message.
                info_anagrafica.id_anagrafica = form_lista_anagrafica.dtgrid(0, form_lista_anagrafica.dtgrid.CurrentCell.RowIndex).Value
                info_anagrafica = manager_anagrafica.dettagli_record(info_anagrafica)

                ' CONTROLLO SIAN**************************************************************************************************************************************************
                If info_nomeclatore.codice_sian = "S1" Then

                    'CONTROLLO PER L'ACQUISTO ----> S1
                    If info_anagrafica.stato_ditta <> "IT" Then
                        ' Each SIAN code demands one stato_ditta value: S1 and C0 need "IT", S2
                        ' and C1 need "CE", and S3 and C2 need "NE". Any other code skips the
                        ' check entirely. For example, code "C1" with stato_ditta "IT" fails the
                        ' "CE" test and ends up in a block like this one.
                        MsgBox("Soggetto non compatibile con il tipo di operazione", MsgBoxStyle.Exclamation, "Errore")
                        txtcercaanagrafica.Text = ""
                        ' Zeroing fk_anagrafica on both records drops any subject chosen earlier,
                        ' so a rejected pick does not leave the previous subject in place. Exit
                        ' Sub then leaves the method, so the focus call after the Try block is
                        ' skipped on this path.
                        info_magazzino_carico.fk_anagrafica = 0
                        info_magazzino_scarico.fk_anagrafica = 0
                        Exit Sub
                    End If

                ElseIf info_nomeclatore.codice_sian = "S2" Then

                    'CONTROLLO PER IL CONFEZIONAMENTO ----> S2
                    If info_anagrafica.stato_ditta <> "CE" Then
                        MsgBox("Soggetto non compatibile con il tipo di operazione", MsgBoxStyle.Exclamation, "Errore")
                        txtcercaanagrafica.Text = ""
                        info_magazzino_carico.fk_anagrafica = 0
                        info_magazzino_scarico.fk_anagrafica = 0
                        Exit Sub
                    End If

                ElseIf info_nomeclatore.codice_sian = "S3" Then
                    'CONTROLLO PER NEGOZIANTE ----> S3
                    If info_anagrafica.stato_ditta <> "NE" Then
                        MsgBox("Soggetto non compatibile con il tipo di operazione", MsgBoxStyle.Exclamation, "Errore")
                        txtcercaanagrafica.Text = ""
                        info_magazzino_carico.fk_anagrafica = 0
                        info_magazzino_scarico.fk_anagrafica = 0
                        Exit Sub
                    End If

                ElseIf info_nomeclatore.codice_sian = "C0" Then
                    ' C0 applies the same "IT" rule as S1.
                    If info_anagrafica.stato_ditta <> "IT" Then
                        MsgBox("Soggetto non compatibile con il tipo di operazione", MsgBoxStyle.Exclamation, "Errore")
                        txtcercaanagrafica.Text = ""
                        info_magazzino_carico.fk_anagrafica = 0
                        info_magazzino_scarico.fk_anagrafica = 0
                        Exit Sub
                    End If

                ElseIf info_nomeclatore.codice_sian = "C1" Then
                    'CONTROLLO PER confezionamento ----> C1
                    If info_anagrafica.stato_ditta <> "CE" Then
                        MsgBox("Soggetto non compatibile con il tipo di operazione", MsgBoxStyle.Exclamation, "Errore")
                        txtcercaanagrafica.Text = ""
                        info_magazzino_carico.fk_anagrafica = 0
                        info_magazzino_scarico.fk_anagrafica = 0
                        Exit Sub
                    End If

                ElseIf info_nomeclatore.codice_sian = "C2" Then
                    'CONTROLLO PER negoziante ----> C2
                    If info_anagrafica.stato_ditta <> "NE" Then
                        MsgBox("Soggetto non compatibile con il tipo di operazione", MsgBoxStyle.Exclamation, "Errore")
                        txtcercaanagrafica.Text = ""
                        info_magazzino_carico.fk_anagrafica = 0
                        info_magazzino_scarico.fk_anagrafica = 0
                        Exit Sub
                    End If

                End If
                'FINE CONTROLLO SIAN*********************************************************************************************************************************************

                info_magazzino_carico.fk_anagrafica = info_anagrafica.id_anagrafica ' * Il fornitore è uguale per entrambi [carico-scarico] quindi non serve inizializzare le US.
                info_magazzino_scarico.fk_anagrafica = info_anagrafica.id_anagrafica ' *

                ' Name and code are written into each record so both carry the subject's display
                ' data without another lookup.
                info_magazzino_carico.denominazione_anagrafica = info_anagrafica.denominazione ' *
                info_magazzino_scarico.denominazione_anagrafica = info_anagrafica.denominazione '*
                info_magazzino_carico.codice_anagrafica = info_anagrafica.codice ' *
                info_magazzino_scarico.codice_anagrafica = info_anagrafica.codice ' *

                txtcercaanagrafica.Text = info_anagrafica.denominazione
                ' The three checkboxes mirror the subject's self-invoice, receipt and invoice
                ' flags; the same values are written into both records further down.
                CHKAUTFT.Checked = info_anagrafica.autofattura
                chkricvpag.Checked = info_anagrafica.ricevuta_fiscale
                chkfattura.Checked = info_anagrafica.emette_fattura
                txtdsfd.Text = "" 'Visto che mi cambi l anagrafica devo svotare denominazione_fondo*********
                ' Gestione campi del fondo!!!

                'FORM CARICO 
                With info_magazzino_carico
                    ' The cleared fondo text is matched here by setting fkfondo to 0 and blanking
                    ' the description and particella in both records, so no plot from the previous
                    ' subject survives.
                    .fkfondo = 0
                    .descrizione_fondo = ""
                    .particella = ""

                End With

                With info_magazzino_scarico
                    .fkfondo = 0
                    .descrizione_fondo = ""
                    .particella = ""

                End With

                info_magazzino_carico.autofattura = info_anagrafica.autofattura
                info_magazzino_scarico.autofattura = info_anagrafica.autofattura
                info_magazzino_carico.fattura = info_anagrafica.emette_fattura
                info_magazzino_scarico.fattura = info_anagrafica.emette_fattura
                ' emette_ricevuta is fed from ricevuta_fiscale and fattura from emette_fattura;
                ' the field names differ between the two classes.
                info_magazzino_scarico.emette_ricevuta = info_anagrafica.ricevuta_fiscale
                info_magazzino_carico.emette_ricevuta = info_anagrafica.ricevuta_fiscale

            End If
            ' Reached after both a confirmed and a cancelled dialog, so the list form is closed
            ' either way on the normal path.
            form_lista_anagrafica.Close()
            form_lista_anagrafica = Nothing

        Catch ex As Exception
            ' Any failure in the lookup or the load, such as a grid with no current cell, is shown
            ' with its message. Fields already assigned before the failing step keep their new
            ' values.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        'Viene quindi reimpostato il focus sulla textbox di ricerca anagrafica...
        txtcercaanagrafica.Focus()

    End Sub

    ''' <summary>
    ''' Works like carica_anagraficaf4 but for the principal (committente). The chosen record's id,
    ''' name and code go to the committente fields of both records and to txtcomm, with no SIAN
    ''' check and no reset of other fields.
    ''' </summary>
    Private Sub carica_anagrafica_committente()
        Try
            'Viene richiamata la form di ricerca anagrafica...
            Dim form_lista_anagrafica As New view_lista_anagrafica()
            If (form_lista_anagrafica.ShowDialog() = DialogResult.OK) Then

                'Viene poi popolato l'oggetto anagrafica con le informazioni selezionate...
                Dim manager_anagrafica As New manager_tabella_anagrafica(stringa_di_connesione)
                Dim info_anagrafica As New tabella_anagrafica
                info_anagrafica.id_anagrafica = form_lista_anagrafica.dtgrid(0, form_lista_anagrafica.dtgrid.CurrentCell.RowIndex).Value
                info_anagrafica = manager_anagrafica.dettagli_record(info_anagrafica)

                info_magazzino_carico.fkcommittente = info_anagrafica.id_anagrafica
                info_magazzino_scarico.fkcommittente = info_anagrafica.id_anagrafica


                info_magazzino_carico.denominazione_committente = info_anagrafica.denominazione
                info_magazzino_scarico.denominazione_committente = info_anagrafica.denominazione

                info_magazzino_carico.codice_committente = info_anagrafica.codice
                info_magazzino_scarico.codice_committente = info_anagrafica.codice

                txtcomm.Text = info_anagrafica.denominazione

                form_lista_anagrafica.Close()
                form_lista_anagrafica = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        'Viene quindi reimpostato il focus sulla textbox di ricerca anagrafica...
        txtcomm.Focus()

    End Sub

    ''' <summary>
    ''' Chooses the source warehouse for both sides. Besides fk_magazzino, the id is stored in
    ''' idmagazzino_per_visione_recipienti. The recipient, lot and related textboxes on both sides
    ''' are cleared because they were picked under the previous warehouse.
    ''' </summary>
    Private Sub caricamagctrl()
        Try
            Dim form_lista_magazzini As New view_lista_magazzini()
            Dim manager_magazzini As New manager_tabella_magazzini(stringa_di_connesione)
            If (form_lista_magazzini.ShowDialog() = DialogResult.OK) Then
                Dim info_magazzini As New tabella_magazzini
                info_magazzini.id_magazzino = form_lista_magazzini.dtgrid(0, form_lista_magazzini.dtgrid.CurrentCell.RowIndex).Value
                info_magazzini = manager_magazzini.dettagli_record(info_magazzini)
                cmbmagazzino.Text = info_magazzini.denominazione
                info_magazzino_carico.fk_magazzino = info_magazzini.id_magazzino
                info_magazzino_scarico.fk_magazzino = info_magazzini.id_magazzino
                idmagazzino_per_visione_recipienti = info_magazzini.id_magazzino

                'Carico
                With info_magazzino_carico
                    ' A value of 0 in fk_recipiente and fk_lotto_confezionato means nothing is
                    ' chosen. cercaprodotto__sacricoF7 tests exactly these zeros, so after a
                    ' warehouse change an unloading article whose registro needs a recipient or
                    ' lot is refused until those are picked again.
                    .fk_recipiente = 0
                    .descrizione_recipiente = ""
                    .fk_lotto_confezionato = 0
                    .codice_lotto = ""

                End With

                txtreccarico.Text = ""
                txtlottocar.Text = ""
                txtannatacarico.Text = ""
                txtqtacarico.Text = ""

                With info_magazzino_scarico
                    .fk_recipiente = 0
                    .descrizione_recipiente = ""
                    .fk_lotto_confezionato = 0
                    .codice_lotto = ""

                End With


                txtrecscarico.Text = ""
                txtlottoscar.Text = ""
                cmbartscarico.Text = ""
                txtannatascarico.Text = ""
                txtqtascarico.Text = ""
            End If
            form_lista_magazzini.Close()
            form_lista_magazzini = Nothing
        Catch ex As Exception
            'Se va in errore resetto le info del magazzino per non far proseguire l'utente...
            info_magazzino_carico.fk_magazzino = 0
            info_magazzino_scarico.fk_magazzino = 0
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the destination warehouse and writes it to fk_idmagazzino_destinazione on both
    ''' records. Unlike caricamagctrl, it leaves recipients, lots and textboxes as they are.
    ''' </summary>
    Private Sub caricamagdest()
        Try
            Dim form_lista_magazzini As New view_lista_magazzini()
            Dim manager_magazzini As New manager_tabella_magazzini(stringa_di_connesione)
            If (form_lista_magazzini.ShowDialog() = DialogResult.OK) Then
                Dim info_magazzini As New tabella_magazzini
                info_magazzini.id_magazzino = form_lista_magazzini.dtgrid(0, form_lista_magazzini.dtgrid.CurrentCell.RowIndex).Value
                info_magazzini = manager_magazzini.dettagli_record(info_magazzini)
                txtmagdest.Text = info_magazzini.denominazione
                info_magazzino_carico.fk_idmagazzino_destinazione = info_magazzini.id_magazzino
                info_magazzino_scarico.fk_idmagazzino_destinazione = info_magazzini.id_magazzino


            End If
            form_lista_magazzini.Close()
            form_lista_magazzini = Nothing
        Catch ex As Exception
            'Se va in errore resetto le info del magazzino per non far proseguire l'utente...
            info_magazzino_carico.fk_idmagazzino_destinazione = 0
            info_magazzino_scarico.fk_idmagazzino_destinazione = 0
        End Try
    End Sub

    ''' <summary>
    ''' Button entry point for the source warehouse lookup; all state changes happen in
    ''' caricamagctrl.
    ''' </summary>
    Private Sub btnaggmag_Click(sender As System.Object, e As System.EventArgs) Handles btnaggmag.Click
        caricamagctrl()

    End Sub

    Private Sub btnaggrecscar_Click(sender As System.Object, e As System.EventArgs) Handles btnaggrecscar.Click

        Try

            If picscarico.Visible = True Then ' COn questa condizione l utente può aprirmi la form dei recipienti solo se pic scarico è vsibile

                ' Opened with Show, not ShowDialog, so the recipient window runs alongside this
                ' form and nothing is read back from it here.
                Dim view_recipienti As New view_dettagli_recipienti
                view_recipienti.Show()

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Exit Sub
        End Try


    End Sub
    ''' <summary>
    ''' Opens the product window only when txtrecscarico shows no recipient and the unloading panel
    ''' is visible. Any exception is discarded without a message.
    ''' </summary>
    Private Sub btnaggprodscar_Click(sender As System.Object, e As System.EventArgs) Handles btnaggprodscar.Click
        Try
            If txtrecscarico.Text = "" Then ' Se non ho selezionato il recipiente 
                If picscarico.Visible = True Then
                    Dim view_prodotti_carico As New view_prodotti
                    view_prodotti_carico.Show()
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The article search and the focus move both run only while txtrecscarico is empty; when a
    ''' recipient is shown, the click does nothing.
    ''' </summary>
    Private Sub btncercaartscarico_Click(sender As System.Object, e As System.EventArgs) Handles btncercaartscarico.Click
        If txtrecscarico.Text = "" Then ' Se non ho selezionato il recipiente 
            cercaprodotto__sacricoF7()
            cmbartscarico.Focus()

        End If


    End Sub

    ''' <summary>
    ''' Fills the unloading packaging (imballo). Column 0 of the chosen row gives fkimballo, and
    ''' column 1 gives the description, which is also shown in cmbartscarico. It runs only while
    ''' picscarico is visible, and any error is discarded.
    ''' </summary>
    Private Sub cercaimballo__sacricoF7()
        Try
            If picscarico.Visible = True Then

                Dim form_elenco_imballo As New view_lista_imballi(False)
                If (form_elenco_imballo.ShowDialog() = DialogResult.OK) Then
                    With info_magazzino_scarico
                        .fkimballo = form_elenco_imballo.dtgrid(0, form_elenco_imballo.dtgrid.CurrentCell.RowIndex).Value
                        .descrizione_imballo = form_elenco_imballo.dtgrid(1, form_elenco_imballo.dtgrid.CurrentCell.RowIndex).Value
                    End With
                    cmbartscarico.Text = form_elenco_imballo.dtgrid(1, form_elenco_imballo.dtgrid.CurrentCell.RowIndex).Value


                End If

                form_elenco_imballo.Close()
                form_elenco_imballo = Nothing

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Picks the article for the unloading side. The article's registro record, reached via
    ''' fkregistro, decides what must already be set: a registro with recipienti requires
    ''' fk_recipiente &gt; 0, and one without it forbids a recipient. lotto_confezionamento applies
    ''' the same rule to fk_lotto_confezionato. The article fields are copied into
    ''' info_magazzino_scarico only after both rules pass.
    ''' </summary>
    Private Sub cercaprodotto__sacricoF7()
        Try
            If picscarico.Visible = True Then

                Dim form_lista_prodotti As New view_lista_prodotti_sian()
                If form_lista_prodotti.ShowDialog() = DialogResult.OK Then

                    Dim manager_prodotti As New manager_tabella_articoli(stringa_di_connesione)
                    Dim info_prodotto_ricerca As New tabella_articoli
                    info_prodotto_ricerca.id_prodotto = form_lista_prodotti.dtgrid(0, form_lista_prodotti.dtgrid.CurrentCell.RowIndex).Value
                    info_prodotto_ricerca = manager_prodotti.dettagli_record(info_prodotto_ricerca)

                    Dim manager_registro As New manager_tabella_registro_movimenti(stringa_di_connesione)
                    Dim info_registro As New tabella_registro_movimenti
                    info_registro.id_registro = info_prodotto_ricerca.fkregistro
                    info_registro = manager_registro.dettagli_record(info_registro)
                    manager_registro = Nothing

                    ' If info_registro comes back as Nothing, both rules are skipped and the
                    ' article is accepted as it is.
                    If Not IsNothing(info_registro) Then
                        If info_registro.recipienti = True Then
                            ' Example: a registro with recipienti True and fk_recipiente 0 stops
                            ' here with a message, while the same registro with fk_recipiente 5
                            ' moves on to the lot check.
                            If info_magazzino_scarico.fk_recipiente = 0 Then ' Devi specificare il recipiente
                                MsgBox("Specificare il recipiente", MsgBoxStyle.Exclamation, "DrateZo")
                                info_registro = Nothing
                                Exit Sub
                            End If
                        Else
                            ' The reverse case: recipienti False with fk_recipiente 5 is refused,
                            ' because this registro takes no recipient.
                            If info_magazzino_scarico.fk_recipiente > 0 Then 'Però qui se non c è il recipiente non puoi specificarlo
                                MsgBox("Attenzione non puoi specificare un recipiente", MsgBoxStyle.Exclamation, "DrateZo")
                                info_registro = Nothing
                                Exit Sub
                            End If
                        End If

                        If info_registro.lotto_confezionamento = True Then
                            ' The lot check mirrors the recipient check, using
                            ' lotto_confezionamento and fk_lotto_confezionato.
                            If info_magazzino_scarico.fk_lotto_confezionato = 0 Then ' Devi specificare il lotto
                                MsgBox("Specificare il lotto di confezionamento", MsgBoxStyle.Exclamation, "DrateZo")
                                info_registro = Nothing
                                Exit Sub
                            End If
                        Else
                            If info_magazzino_scarico.fk_lotto_confezionato > 0 Then ' Però qui se non c è il lotto non puoi specificarlo
                                MsgBox("Attenzione non puoi specificare un lotto", MsgBoxStyle.Exclamation, "DrateZo")
                                info_registro = Nothing
                                Exit Sub
                            End If

                        End If


                    End If
                    info_registro = Nothing

                    ' The unit, SIAN category and origin, pressing, extraction and organic flags,
                    ' cultivar, third-party and conversion flags, registro and barcode are all
                    ' stored on the movement. Only the description, cultivar and unit are shown in
                    ' the controls.
                    With info_magazzino_scarico
                        .fk_articolo = info_prodotto_ricerca.id_prodotto
                        .descrizione_articolo = info_prodotto_ricerca.descrizione

                        .um = info_prodotto_ricerca.descrizione_um

                        .fk_categoria_sian = info_prodotto_ricerca.fk_categoria_sian
                        .fk_origine_sian = info_prodotto_ricerca.fk_origine_sian
                        .descrizione_origine_specifica_sian = info_prodotto_ricerca.descrizione_origine_specifica_sian
                        .prima_spremitura = info_prodotto_ricerca.prima_spremitura

                        .estratto_freddo = info_prodotto_ricerca.estratto_a_freddo
                        .biologico = info_prodotto_ricerca.biologico
                        .fk_cultivar = info_prodotto_ricerca.fk_cultivar
                        .conto_terzi = info_prodotto_ricerca.conto_terzi
                        .in_conversione = info_prodotto_ricerca.in_conversione
                        ' fk_registro keeps the same registro whose rules were just checked.
                        .fk_registro = info_prodotto_ricerca.fkregistro
                        .barcode = info_prodotto_ricerca.barcode


                        cmbartscarico.Text = info_prodotto_ricerca.descrizione
                        txtvarietascarico.Text = info_prodotto_ricerca.descrizione_cultivar
                        cmbumscarico.Text = info_prodotto_ricerca.descrizione_um


                    End With

                End If
                form_lista_prodotti.Close()
                form_lista_prodotti = Nothing

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub btnannatt_Click(sender As System.Object, e As System.EventArgs) Handles btnannatt.Click
        cercaannata_sacricoF8()

    End Sub

    ''' <summary>
    ''' Reads the chosen vintage (annata) and shows only its description in txtannatascarico;
    ''' nothing is stored in info_magazzino_scarico here. It runs only while the unloading panel is
    ''' visible, and any error is discarded.
    ''' </summary>
    Private Sub cercaannata_sacricoF8()
        If picscarico.Visible = True Then
            Try
                Dim form_lista_annata As New view_lista_annate()
                If (form_lista_annata.ShowDialog() = DialogResult.OK) Then
                    Dim info_annata As New tabella_annata
                    Dim manager_annata As New manager_tabella_annata(stringa_di_connesione)
                    info_annata.id_annata = form_lista_annata.dtgrid(0, form_lista_annata.dtgrid.CurrentCell.RowIndex).Value
                    info_annata = manager_annata.dettagli_record(info_annata)
                    txtannatascarico.Text = info_annata.descrizione_annata
                End If
                form_lista_annata.Close()
                form_lista_annata = Nothing
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' The unloading vintage can be cleared only while no recipient is shown, which matches the
    ''' other unloading buttons gated on txtrecscarico.
    ''' </summary>
    Private Sub btnannullannata_Click(sender As System.Object, e As System.EventArgs) Handles btnannullannata.Click
        If txtrecscarico.Text = "" Then
            txtannatascarico.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Opens the product window modelessly, and only while the loading panel is visible.
    ''' </summary>
    Private Sub btncercaartcarico_Click(sender As System.Object, e As System.EventArgs) Handles btncercaartcarico.Click
        If piccarico.Visible = True Then
            Dim view_prodotti_carico As New view_prodotti
            view_prodotti_carico.Show()
        End If


    End Sub

    Private Sub btnlistaartcarico_Click(sender As System.Object, e As System.EventArgs) Handles btnlistaartcarico.Click
        cercaarticolo_caricoF11()
        cmbartcarico.Focus()

    End Sub

    ''' <summary>
    ''' Picks the article for the loading side. Compatibility depends on info_nomeclatore.codice and
    ''' the article's sian flag: code "L7" rejects SIAN articles, code "L" rejects non-SIAN ones,
    ''' and any other code accepts both. Example: code "L" with an article whose sian is False gives
    ''' the message and leaves info_magazzino_carico untouched.
    ''' </summary>
    Private Sub cercaarticolo_caricoF11()


        Try
            If piccarico.Visible = True Then
                Dim form_lista_prodotti As New view_lista_prodotti_sian()
                If (form_lista_prodotti.ShowDialog() = DialogResult.OK) Then
                    Dim manager_prodotti As New manager_tabella_articoli(stringa_di_connesione)
                    Dim info_prodotto_ricerca As New tabella_articoli
                    info_prodotto_ricerca.id_prodotto = form_lista_prodotti.dtgrid(0, form_lista_prodotti.dtgrid.CurrentCell.RowIndex).Value

                    info_prodotto_ricerca = manager_prodotti.dettagli_record(info_prodotto_ricerca)

                    ' Unlike the unloading side, no registro rule on recipient or lot is applied
                    ' here.
                    If info_nomeclatore.codice = "L7" And info_prodotto_ricerca.sian = True Then

                        MsgBox("Articolo incompatibile", MsgBoxStyle.Critical, "DrateZo")
                        info_prodotto_ricerca = Nothing
                        Exit Sub


                    ElseIf info_nomeclatore.codice = "L" And info_prodotto_ricerca.sian = False Then

                        MsgBox("Articolo incompatibile", MsgBoxStyle.Critical, "DrateZo")
                        info_prodotto_ricerca = Nothing
                        Exit Sub

                    End If

                    ' Copies the same fields as the unloading side, this time into
                    ' info_magazzino_carico.
                    With info_magazzino_carico
                        .fk_articolo = info_prodotto_ricerca.id_prodotto
                        .descrizione_articolo = info_prodotto_ricerca.descrizione

                        .um = info_prodotto_ricerca.descrizione_um

                        .fk_categoria_sian = info_prodotto_ricerca.fk_categoria_sian
                        .fk_origine_sian = info_prodotto_ricerca.fk_origine_sian
                        .descrizione_origine_specifica_sian = info_prodotto_ricerca.descrizione_origine_specifica_sian
                        .prima_spremitura = info_prodotto_ricerca.prima_spremitura

                        .estratto_freddo = info_prodotto_ricerca.estratto_a_freddo
                        .biologico = info_prodotto_ricerca.biologico
                        .fk_cultivar = info_prodotto_ricerca.fk_cultivar

                        .conto_terzi = info_prodotto_ricerca.conto_terzi
                        .in_conversione = info_prodotto_ricerca.in_conversione
                        .fk_registro = info_prodotto_ricerca.fkregistro
                        .barcode = info_prodotto_ricerca.barcode


                        cmbartcarico.Text = info_prodotto_ricerca.descrizione
                        txtvarietacarico.Text = info_prodotto_ricerca.descrizione_cultivar
                        cmbumcarico.Text = info_prodotto_ricerca.descrizione_um


                    End With

                End If
                form_lista_prodotti.Close()
                form_lista_prodotti = Nothing

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub


    ''' <summary>
    ''' Loading-side counterpart of cercaimballo__sacricoF7: it is gated on piccarico, writes
    ''' fkimballo and descrizione_imballo into info_magazzino_carico, and shows the description in
    ''' cmbartcarico.
    ''' </summary>
    Private Sub cercaimballo__cacricoF7()
        Try
            If piccarico.Visible = True Then

                Dim form_elenco_imballo As New view_lista_imballi(False)
                If (form_elenco_imballo.ShowDialog() = DialogResult.OK) Then
                    With info_magazzino_carico
                        .fkimballo = form_elenco_imballo.dtgrid(0, form_elenco_imballo.dtgrid.CurrentCell.RowIndex).Value
                        .descrizione_imballo = form_elenco_imballo.dtgrid(1, form_elenco_imballo.dtgrid.CurrentCell.RowIndex).Value

                    End With
                    cmbartcarico.Text = form_elenco_imballo.dtgrid(1, form_elenco_imballo.dtgrid.CurrentCell.RowIndex).Value


                End If
                form_elenco_imballo.Close()
                form_elenco_imballo = Nothing

            End If

        Catch ex As Exception

        End Try
    End Sub


    Private Sub btnannacaricocar_Click(sender As System.Object, e As System.EventArgs) Handles btnannacaricocar.Click
        cercaannata_caricoF12()
    End Sub

    ''' <summary>
    ''' Loading-side vintage lookup; like the unloading one, it sets only txtannatacarico and stores
    ''' nothing in the record.
    ''' </summary>
    Private Sub cercaannata_caricoF12()
        If piccarico.Visible = True Then
            Try
                Dim form_lista_annata As New view_lista_annate()
                If (form_lista_annata.ShowDialog() = DialogResult.OK) Then
                    Dim info_annata As New tabella_annata
                    Dim manager_annata As New manager_tabella_annata(stringa_di_connesione)
                    info_annata.id_annata = form_lista_annata.dtgrid(0, form_lista_annata.dtgrid.CurrentCell.RowIndex).Value
                    info_annata = manager_annata.dettagli_record(info_annata)
                    txtannatacarico.Text = info_annata.descrizione_annata
                End If
                form_lista_annata.Close()
                form_lista_annata = Nothing
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Clearing the loading vintage depends on the loading panel being visible, not on a recipient
    ''' as it does on the unloading side.
    ''' </summary>
    Private Sub btnannullanncar_Click(sender As System.Object, e As System.EventArgs) Handles btnannullanncar.Click
        If piccarico.Visible = True Then
            txtannatacarico.Text = ""
        End If
    End Sub

End Class
