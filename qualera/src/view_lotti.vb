' Edits one lot record held in info_lotti, from blank or loaded through a lot list dialog, and
' saves it through manager_tabella_lotti. Load fills the warehouse, default warehouse, container
' and unit combos; pick dialogs then write foreign keys into info_lotti, while btnsalva copies the
' text fields in just before the insert or update. The nuovo flag chooses insert or update. Two
' generators build a lot code from the operation counter, the picker date and codes of the chosen
' product, container or supplier. The eseguiop and tastiera flags decide whether closing warns
' about unsaved typing.
Imports ixtelio

Public Class view_lotti
    ''' <summary>
    ''' Shared record being edited: pick handlers set its keys, btnsalva fills the rest from the
    ''' controls, and btncerca replaces the whole instance with the loaded one.
    ''' </summary>
    Dim info_lotti As New tabella_lotti
    ''' <summary>
    ''' True makes btnsalva insert with freshly counted ids; it becomes False after a successful
    ''' insert or after loading a lot, and then saves update.
    ''' </summary>
    Dim nuovo As Boolean = True
    ''' <summary>
    ''' One lot manager is reused for the counters, insert, update, delete and detail reads.
    ''' </summary>
    Dim mng As New manager_tabella_lotti(stringa_di_connesione)
    ''' <summary>
    ''' True once a save or a delete attempt has run; a keypress sets it back to False.
    ''' </summary>
    Dim eseguiop As Boolean = False
    ''' <summary>
    ''' Set by any keypress on the form and never cleared, so after the first key every unsaved
    ''' close warns.
    ''' </summary>
    Dim tastiera As Boolean = False


    Private Sub view_lotti_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Rebuilds the unit combo from manager_tabella_unita_misura as anonymous items with
    ''' descrizione_um for display and value holding id_um.
    ''' </summary>
    Private Sub carica_um()
        Try
            cnbum.Items.Clear()
            Dim mngta As New manager_tabella_unita_misura(stringa_di_connesione)
            Dim InfoList As New List(Of tabella_unita_misura)
            InfoList = mngta.elenco_record()
            ' A Nothing list leaves the combo empty with no blank item.
            If IsNothing(InfoList) = False Then
                cnbum.DisplayMember = "descrizione_um"
                ' A leading blank item with value 0 lets the user choose no unit.
                cnbum.Items.Add(New With {.descrizione_um = "", .value = 0})
                For ii As Integer = 0 To InfoList.Count - 1
                    cnbum.Items.Add(New With {.descrizione_um = InfoList(ii).descrizione_um, .value = InfoList(ii).id_um})
                Next


            Else

            End If

        Catch ex As Exception
            ' Any failure while loading leaves the combo empty rather than half filled.
            cnbum.Items.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Warns only when a key was typed and nothing was saved since; answering No cancels the close.
    ''' </summary>
    Private Sub view_lotti_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If eseguiop = False And tastiera = True Then

            MsgBox("Attenzione non è stato salvata l'operazione", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "DrateZo")
            Dim ireal As Integer = MsgBox("Vuoi chiudere lo stesso senza salvare?", MsgBoxStyle.YesNo, "DrateZo")
            ' Closing is cancelled only on No; any other answer lets the form close.
            If ireal = vbNo Then
                e.Cancel = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Any keystroke marks the form as edited and unsaved; choices made only with the mouse do not
    ''' set these flags.
    ''' </summary>
    Private Sub view_lotti_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        tastiera = True
        eseguiop = False
    End Sub

    ''' <summary>
    ''' Applies the font size setting, then fills the combos and defaults in a fixed order.
    ''' </summary>
    Private Sub view_lotti_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        ' Warehouses must be loaded before the default is applied so its name matches an item;
        ' applying the default also loads that warehouse's containers.
        carica_magazzini()
        carica_magazzino_predefinito()

        carica_um()
        ' Preselects the unit saved by Button1, after the list exists.
        cnbum.Text = My.Settings.pred_um_lotto

    End Sub


    ''' <summary>
    ''' Clears the entry controls only; info_lotti is reset separately by azzera_variabile. The
    ''' warehouse combo is left as is, so the chosen warehouse carries over to the next lot.
    ''' </summary>
    Private Sub azzera_campi()
        txtcodice.Text = ""
        cmbfornitore.Text = ""
        txtsoggetto.Text = ""
        cmbprodotti.Text = ""
        DateTimePicker1.Value = Date.Today
        txtdtscad.Text = ""
        txtannatascarico.Text = ""
        ' Re-enables the creation date, which btncerca disables for a loaded lot.
        DateTimePicker1.Enabled = True
        cnbum.Text = ""
        txtimballo.Text = ""
        cnbum.Text = My.Settings.pred_um_lotto
        txtfondo.Text = ""
        txtdatadoc.Text = ""
        txtndoc.Text = ""
        cmbrec.Text = ""


    End Sub

    ''' <summary>
    ''' Resets info_lotti's keys, texts and dates to 0, empty or Nothing. fk_magazzino is not reset,
    ''' so it still matches the warehouse shown.
    ''' </summary>
    Private Sub azzera_variabile()

        With info_lotti
            .id_lotto = 0
            .id_lotto_indice = 0
            .codice_lotto = ""
            .fk_fornitore = 0
            .fk_articolo = 0
            .anno = 0
            .data_creazione = Nothing
            .denominazione_fornitore = ""
            .descrizione_articolo = ""
            .data_scadenza = Nothing
            .numero_operazione = 0
            .annata = ""
            .um = ""
            .fk_imballo = 0
            .fkfondo_1 = 0
            .data_documento = Nothing
            .numero_documento = ""

            .fk_recipiente = 0
            .descrizione_recipiente = ""

        End With


    End Sub

    ''' <summary>
    ''' Removes the supplier link by zeroing the key and clearing its name.
    ''' </summary>
    Private Sub btnagganag_Click(sender As Object, e As EventArgs) Handles btnagganag.Click
        info_lotti.fk_fornitore = 0
        txtsoggetto.Text = ""
    End Sub

    ''' <summary>
    ''' Shows the subject list; on OK, column 0 of the current row holds the id, which is used to
    ''' read the full record. Any error, for example with no current cell, is swallowed and nothing
    ''' changes.
    ''' </summary>
    Private Sub btncercaanag_Click(sender As Object, e As EventArgs) Handles btncercaanag.Click
        Try
            Dim frm As New view_lista_anagrafica
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim ina As New tabella_anagrafica
                Dim mnga As New manager_tabella_anagrafica(stringa_di_connesione)
                ina.id_anagrafica = frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value
                ina = mnga.dettagli_record(ina)
                txtsoggetto.Text = ina.denominazione
                info_lotti.fk_fornitore = ina.id_anagrafica
            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes the product link; btngeneralotto and Button2 then refuse to run until a product is
    ''' picked again.
    ''' </summary>
    Private Sub btnaggprod_Click(sender As Object, e As EventArgs) Handles btnaggprod.Click
        info_lotti.fk_articolo = 0
        cmbprodotti.Text = ""
    End Sub

    Private Sub btncercaprod_Click(sender As Object, e As EventArgs) Handles btncercaprod.Click
        Try

            Dim frm As New view_lista_prodotti_sian
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim mngart As New manager_tabella_articoli(stringa_di_connesione)
                Dim Tabella_articoli As New tabella_articoli
                Tabella_articoli.id_prodotto = frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value
                Tabella_articoli = mngart.dettagli_record(Tabella_articoli)

                info_lotti.fk_articolo = Tabella_articoli.id_prodotto
                cmbprodotti.Text = Tabella_articoli.descrizione
                ' The cultivar goes on a second line of the text for display only; fk_articolo
                ' carries the id.
                If Tabella_articoli.descrizione_cultivar <> "" Then
                    cmbprodotti.Text += vbCrLf + Tabella_articoli.descrizione_cultivar
                End If

            End If
            frm.Close()
            frm = Nothing

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts a blank lot: fields and record cleared, next save inserts, and closing no longer
    ''' counts as saved.
    ''' </summary>
    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click

        azzera_campi()
        azzera_variabile()
        nuovo = True
        eseguiop = False

    End Sub

    ''' <summary>
    ''' Copies the controls into info_lotti and inserts or updates it through mng. There is no Try
    ''' here, so a failing CDate or CInt reaches the caller.
    ''' </summary>
    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click

        With info_lotti
            If nuovo = True Then
                ' New lots only: id_lotto is the counter returned for the current financial year
                ' setting.
                .id_lotto = mng.contatore_record(My.Settings.anno_esercizio_incorso)
                ' The index is the digits of id_lotto followed by the year, as text turned back
                ' into an integer. For example, id_lotto 12 and year 9 give "129", which is 129.
                ' If the digits exceed the Integer range, CInt raises OverflowException.
                .id_lotto_indice = CInt(.id_lotto & My.Settings.anno_esercizio_incorso)
                ' Also published through ultimo_id_lotto, which this form sets but does not read.
                ultimo_id_lotto = .id_lotto_indice

                ' Operation number comes from the counter for the picker's date, computed when
                ' saving.
                .numero_operazione = mng.contatore_numero_operazione(CDate(DateTimePicker1.Text))
                .anno = My.Settings.anno_esercizio_incorso
            End If
            ' Lot codes are stored upper case whatever was typed or generated.
            .codice_lotto = txtcodice.Text.ToUpper
            .data_creazione = CDate(DateTimePicker1.Text)
            ' Only text that IsDate accepts is stored; anything else, including empty text, stores
            ' Nothing.
            If IsDate(txtdtscad.Text) = True Then
                .data_scadenza = txtdtscad.Text
            Else
                .data_scadenza = Nothing
            End If
            ' The unit is stored as its display text, not as an id.
            .um = cnbum.Text
            .annata = txtannatascarico.Text
            If IsDate(txtdatadoc.Text) = True Then
                .data_documento = txtdatadoc.Text
            Else
                .data_documento = Nothing
            End If
            .numero_documento = txtndoc.Text
        End With

        If nuovo = True Then
            info_lotti.anno = My.Settings.anno_esercizio_incorso
            ' If the insert fails, nuovo stays True and the next save counts new ids again.
            If mng.inserimento_record(info_lotti) = True Then
                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "Messaggio")
                nuovo = False
                eseguiop = True
            End If
        Else
            ' A successful update changes only the flags and shows no message, unlike an insert.
            If mng.aggiornamento_record(info_lotti) = True Then
                nuovo = False
                eseguiop = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Loads the lot chosen in the list dialog, using column 0 as id_lotto_indice, and copies its
    ''' fields to the controls.
    ''' </summary>
    Private Sub btncerca_Click(sender As Object, e As EventArgs) Handles btncerca.Click

        Try

            Dim frm As New view_lista_lotti
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim info_scelto As New tabella_lotti
                info_scelto.id_lotto_indice = CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value)
                info_scelto = mng.dettagli_record(info_scelto)
                ' When the manager finds no record, the form keeps its current lot and nuovo
                ' value.
                If IsNothing(info_scelto) Then Exit Try
                nuovo = False
                info_lotti = info_scelto
                ultimo_id_lotto = info_lotti.id_lotto_indice

                txtsoggetto.Text = info_lotti.denominazione_fornitore
                cmbprodotti.Text = info_lotti.descrizione_articolo
                If info_lotti.descrizione_cultivar <> "" Then
                    cmbprodotti.Text += vbCrLf + info_lotti.descrizione_cultivar
                End If


                txtcodice.Text = info_lotti.codice_lotto
                DateTimePicker1.Text = info_lotti.data_creazione
                txtannatascarico.Text = info_lotti.annata
                ' The creation date cannot be changed on a loaded lot until btnnuovo re-enables
                ' it.
                DateTimePicker1.Enabled = False
                txtdtscad.Text = info_lotti.data_scadenza
                cnbum.Text = info_lotti.um
                txtimballo.Text = info_lotti.descrizione_imballo
                txtfondo.Text = info_lotti.descrizione_fondo

                ' A valid document date is shown as dd/MM/yyyy; anything else shows empty.
                If IsDate(info_lotti.data_documento) = True Then
                    Dim ddc As Date = CDate(info_lotti.data_documento)
                    txtdatadoc.Text = ddc.ToString("dd/MM/yyyy")

                Else
                    txtdatadoc.Text = ""
                End If

                txtndoc.Text = info_lotti.numero_documento
                cmblistamagazzini.Text = info_lotti.descrizione_magazzino
                cmbrec.Text = info_lotti.descrizione_recipiente

            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Deletes only a lot that has an index, meaning one that was saved or loaded. On success the
    ''' form is reset for a new lot.
    ''' </summary>
    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click

        If info_lotti.id_lotto_indice > 0 Then

            If mng.elimina_record(info_lotti) = True Then

                azzera_campi()
                azzera_variabile()
                nuovo = True
            Else

            End If

        End If

        ' Set whether or not anything was deleted, so closing afterwards does not warn.
        eseguiop = True

    End Sub

    ''' <summary>
    ''' Reads the late-bound value property of the selected anonymous item as the supplier key.
    ''' </summary>
    Private Sub cmbfornitore_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbfornitore.SelectionChangeCommitted
        info_lotti.fk_fornitore = cmbfornitore.SelectedItem.value

    End Sub

    ''' <summary>
    ''' Fills the expiry text from the calendar dialog on OK; errors are ignored.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked

        Try
            Dim frmc As New view_calendario
            If frmc.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdtscad.Text = frmc.dataselezionata
            End If

            frmc.Dispose()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Container-based lot code, offered while a container is selected. It requires a container and
    ''' a product, asks for confirmation, then writes the code into txtcodice without saving.
    ''' </summary>
    Private Sub btngeneralotto_Click(sender As Object, e As EventArgs) Handles btngeneralotto.Click
        Try

            ' The key is checked, not the combo text, so typing a container code without selecting
            ' an item does not pass.
            If info_lotti.fk_recipiente = 0 Then
                MsgBox("Specificare il recipiente", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If

            If info_lotti.fk_articolo = 0 Then
                MsgBox("Specificare l'articolo", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            Dim ire As Integer = MsgBox("Sei sicuro di volere generare un lotto di confezionamento", MsgBoxStyle.YesNo, "Lotti di confezionamento")

            ' Any answer other than Yes leaves txtcodice unchanged.
            If ire = vbYes Then
                'genera un lotto di confezionamento

                Dim tabella_prodotti As New tabella_articoli
                Dim manager_Prodotti As New manager_tabella_articoli(stringa_di_connesione)
                tabella_prodotti.id_prodotto = info_lotti.fk_articolo
                tabella_prodotti = manager_Prodotti.dettagli_record(tabella_prodotti)

                Dim datian As Date = DateTimePicker1.Value

                Dim nmrop As Integer
                Dim mngl As New manager_tabella_lotti(stringa_di_connesione)
                ' Uses the same per-date operation counter as btnsalva, read now, so a later save
                ' can count a different number.
                nmrop = mngl.contatore_numero_operazione(CDate(DateTimePicker1.Text))
                mngl = Nothing

                Dim co As String
                ' With operation 3, container "S1" and product code "EV", the code is "L3-S1",
                ' then the date as ddMMyy, then "EV". A count of 1 or less omits the number and
                ' dash: "LS1" + ddMMyy + "EV".
                If nmrop > 1 Then
                    co = "L" + nmrop.ToString + "-" + cmbrec.Text + datian.ToString("ddMMyy") + tabella_prodotti.codice_lotto
                Else
                    co = "L" + cmbrec.Text + datian.ToString("ddMMyy") + tabella_prodotti.codice_lotto
                End If

                txtcodice.Text = co
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try


    End Sub

    ''' <summary>
    ''' Fills the warehouse combo with denominazione for display and Value holding id_magazzino,
    ''' after a leading blank item with 0.
    ''' </summary>
    Private Sub carica_magazzini()

        Try
            cmblistamagazzini.Items.Clear()
            Dim manager_magazzini As New manager_tabella_magazzini(stringa_di_connesione)

            Dim info_manager_magazzini As List(Of tabella_magazzini)
            info_manager_magazzini = New List(Of tabella_magazzini)

            info_manager_magazzini = manager_magazzini.elenco_record

            If IsNothing(info_manager_magazzini) = False Then
                cmblistamagazzini.DisplayMember = "denominazione"

                cmblistamagazzini.Items.Add(New With {.denominazione = "", .Value = 0})

                For ii As Integer = 0 To info_manager_magazzini.Count - 1
                    cmblistamagazzini.Items.Add(New With {.denominazione = info_manager_magazzini(ii).denominazione, _
                                                          .Value = info_manager_magazzini(ii).id_magazzino})
                Next


            Else
                ' A Nothing list also clears the warehouse key on the record.
                info_lotti.fk_magazzino = 0

            End If

        Catch ex As Exception
            cmblistamagazzini.Items.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' Selects the default warehouse by text, stores its id, clears any container and reloads
    ''' containers for it. A Nothing result changes nothing.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()
        Dim info_magazzino_predefinito As New tabella_magazzini
        Dim mng_magazzino As New manager_tabella_magazzini(stringa_di_connesione)
        info_magazzino_predefinito = mng_magazzino.record_predefinito
        If IsNothing(info_magazzino_predefinito) = False Then
            cmblistamagazzini.Text = info_magazzino_predefinito.denominazione
            info_lotti.fk_magazzino = info_magazzino_predefinito.id_magazzino
            info_lotti.fk_recipiente = 0
            carica_recipienti()
        Else
        End If
    End Sub

    ''' <summary>
    ''' Reloads cmbrec with the containers of info_lotti.fk_magazzino, after a blank item with value
    ''' 0. The text is cleared first, so any earlier container choice is lost.
    ''' </summary>
    Private Sub carica_recipienti()
        Try
            ' Processes pending window messages before the combo is emptied.
            Application.DoEvents()
            cmbrec.Text = ""
            cmbrec.Items.Clear()

            Dim manager As New manager_tabella_recipienti(stringa_di_connesione)
            Dim Info_manager As New List(Of tabella_recipienti)
            Dim info As New tabella_recipienti
            info.fk_magazzino = info_lotti.fk_magazzino
            Info_manager = manager.elenco_record(info)

            If IsNothing(Info_manager) = False Then
                cmbrec.DisplayMember = "codice_recipiente"
                cmbrec.Items.Add(New With {.codice_recipiente = "", .value = 0})

                For ii As Integer = 0 To Info_manager.Count - 1
                    cmbrec.Items.Add(New With {.codice_recipiente = Info_manager(ii).codice_recipiente, .value = Info_manager(ii).id_recipiente})
                Next

            Else

            End If
            ' The cursor is reset on both success and failure.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            cmbrec.Items.Clear()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Only builds the controls; the Load handler fills the combos and defaults.
    ''' </summary>
    Public Sub New(ByVal id_rec As Integer, ByVal idartcl As Integer, ByVal idfrn As Integer)

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

    End Sub

    ''' <summary>
    ''' The annata manager computes the previous value from the current text, and the result
    ''' replaces it.
    ''' </summary>
    Private Sub btndecann_Click(sender As Object, e As EventArgs) Handles btndecann.Click
        Dim mngan As New manager_tabella_annata(stringa_di_connesione)
        txtannatascarico.Text = mngan.decrementa_annata(txtannatascarico.Text)
    End Sub

    Private Sub btnincann_Click(sender As Object, e As EventArgs) Handles btnincann.Click
        Dim mngan As New manager_tabella_annata(stringa_di_connesione)
        txtannatascarico.Text = mngan.incrementa_annata(txtannatascarico.Text)
    End Sub

    Private Sub btnannatt_Click(sender As Object, e As EventArgs) Handles btnannatt.Click
        Dim info As New tabella_annata
        Dim mngan As New manager_tabella_annata(stringa_di_connesione)
        ' Always shows the annata record with id 1.
        info.id_annata = 1
        info = mngan.dettagli_record(info)
        txtannatascarico.Text = info.descrizione_annata
    End Sub

    Private Sub btnannullannata_Click(sender As Object, e As EventArgs) Handles btnannullannata.Click
        txtannatascarico.Text = ""
    End Sub

    ''' <summary>
    ''' Opens the primary-packaging register for a saved or loaded lot only, passing its index.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If info_lotti.id_lotto_indice > 0 Then
            Dim frm As New view_registro_imballi_primari(info_lotti.id_lotto_indice)
            frm.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' On OK with an id above 0, reloads the unit list so entries added in the dialog appear, then
    ''' selects the chosen unit by its text. Any error just reloads the list.
    ''' </summary>
    Private Sub btnaddum_Click(sender As Object, e As EventArgs) Handles btnaddum.Click

        Try

            Dim frm As New view_lista_um
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim info_um As New tabella_unita_misura
                Dim mngt As New manager_tabella_unita_misura(stringa_di_connesione)
                If frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value > 0 Then
                    carica_um()
                    info_um.id_um = CInt(frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value)
                    info_um = mngt.dettagli_record(info_um)

                    cnbum.Text = info_um.descrizione_um
                    info_um = Nothing
                    mngt = Nothing
                    frm.Close()
                    frm = Nothing

                End If

            End If

        Catch ex As Exception
            carica_um()
        End Try


    End Sub

    ''' <summary>
    ''' Sets the expiry as the creation date plus a number of months typed by the user. Non-numeric
    ''' input changes nothing.
    ''' </summary>
    Private Sub btnconverti_Click(sender As Object, e As EventArgs) Handles btnconverti.Click

        Dim durat As String = InputBox("Mesi di scadenza", "Scadenza", "")

        If IsNumeric(durat) = True Then
            ' CInt rounds to the nearest even number on halves, so "2.5" gives 2; a negative count
            ' moves the date backward.
            Dim DURATAI As Integer = CInt(durat)

            ' DateAdd clamps to the month's last day, so day 31 plus one month can land on the
            ' 30th, or the 28th or 29th in February.
            Dim daccrd As Date = DateAdd(DateInterval.Month, DURATAI, DateTimePicker1.Value)

            txtdtscad.Text = daccrd

        End If

    End Sub

    ''' <summary>
    ''' Saves the current unit text as the default that Load and azzera_campi apply.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        My.Settings.pred_um_lotto = cnbum.Text
        My.Settings.Save()
        My.Settings.Reload()


    End Sub

    ''' <summary>
    ''' Product or supplier lot code, offered when no container is selected. It requires a product;
    ''' the operation number and dash are always included here.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            If info_lotti.fk_articolo = 0 Then
                MsgBox("Specificare prima il prodotto", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If


            'genera un lotto di confezionamento

            Dim id_prd As Integer = info_lotti.fk_articolo
            Dim id_frn As Integer = info_lotti.fk_fornitore
            Dim mngp As New manager_tabella_articoli(stringa_di_connesione)

            Dim ire As Integer = MsgBox("Sei sicuro di volere generare un lotto di confezionamento", MsgBoxStyle.YesNo, "DrateZo")
            If ire = vbYes Then

                Dim tabella_prodotti As New tabella_articoli
                Dim manager_Prodotti As New manager_tabella_articoli(stringa_di_connesione)
                tabella_prodotti.id_prodotto = id_prd
                tabella_prodotti = manager_Prodotti.dettagli_record(tabella_prodotti)

                Dim tabella_fornitore As New tabella_anagrafica
                Dim manager_fornitore As New manager_tabella_anagrafica(stringa_di_connesione)
                ' Without a supplier, tabella_fornitore stays a fresh empty instance.
                If id_frn > 0 Then
                    tabella_fornitore.id_anagrafica = id_frn
                    tabella_fornitore = manager_fornitore.dettagli_record(tabella_fornitore)
                End If



                Dim datian As Date = DateTimePicker1.Value

                Dim nmrop As Integer
                Dim mngl As New manager_tabella_lotti(stringa_di_connesione)
                nmrop = mngl.contatore_numero_operazione(CDate(DateTimePicker1.Text))
                mngl = Nothing

                Dim co As String

                ' Without a supplier: "L" + count + "-" + ddMMyy + product code, e.g. "L2-" +
                ' ddMMyy + "EV".
                If id_frn = 0 Then
                    co = "L" + nmrop.ToString + "-" + datian.ToString("ddMMyy") + tabella_prodotti.codice_lotto

                Else
                    ' With a supplier, the code joins supplier code, plot particella (if set by
                    ' Button5), document number text and product code, e.g. "L2-" + ddMMyy + "F1"
                    ' + "P7" + "45" + "EV".
                    co = "L" + nmrop.ToString + "-" + datian.ToString("ddMMyy") + tabella_fornitore.codice


                    If info_lotti.particella <> "" Then
                        co += info_lotti.particella

                    End If

                    co += txtndoc.Text

                    co += tabella_prodotti.codice_lotto

                End If

                txtcodice.Text = co
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Picks an annata from the list dialog and shows its description; errors are ignored.
    ''' </summary>
    Private Sub btnannacaricocar_Click(sender As Object, e As EventArgs) Handles btnannacaricocar.Click
        Try

            Dim frm As New view_lista_annate
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim info As New tabella_annata
                Dim mngt As New manager_tabella_annata(stringa_di_connesione)
                info.id_annata = frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value
                info = mngt.dettagli_record(info)

                txtannatascarico.Text = info.descrizione_annata
            End If

            frm.Close()
            frm = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnannullanncar_Click(sender As Object, e As EventArgs) Handles btnannullanncar.Click
        txtannatascarico.Text = ""
    End Sub

    ''' <summary>
    ''' Picks a packaging, storing its id on the record and its description in the text box; errors
    ''' are ignored.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try

            Dim frm As New view_lista_imballi(False)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim info As New tabella_imballi
                Dim mngt As New manager_tabella_imballi(stringa_di_connesione)
                info.id_imballo = frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value
                info = mngt.dettagli_record(info)

                txtimballo.Text = info.descrizione_imballo
                info_lotti.fk_imballo = info.id_imballo
            End If

            frm.Close()
            frm = Nothing

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Removes the packaging link.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        info_lotti.fk_imballo = 0
        txtimballo.Text = ""
    End Sub

    ''' <summary>
    ''' Picks a plot belonging to the current supplier, so a supplier is required first. It stores
    ''' the plot id and particella, which Button2 uses in the lot code.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Try

            If info_lotti.fk_fornitore = 0 Then
                MsgBox("Specificare prima il soggetto", MsgBoxStyle.Exclamation, "DrateZo")
                cmbfornitore.Focus()
                Exit Sub
            End If

            Dim frm As New view_fondi(info_lotti.fk_fornitore)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim info_fondo As New tabella_fondi
                ' This local mng is a plot manager and hides the form's lot manager inside this
                ' method.
                Dim mng As New manager_tabella_fondi(stringa_di_connesione)
                info_fondo.id_terreno = frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value
                info_fondo.fkanagrafica = info_lotti.fk_fornitore
                info_fondo = mng.dettagli_record(info_fondo)
                If IsNothing(info_fondo) = False Then
                    info_lotti.fkfondo_1 = info_fondo.id_terreno
                    txtfondo.Text = info_fondo.descrizione_fondo
                    If info_fondo.particella <> "" Then
                        txtfondo.Text += vbCrLf + "Foglio/Particella: " + info_fondo.particella

                    End If
                    ' Stored even when empty, replacing any particella from an earlier plot.
                    info_lotti.particella = info_fondo.particella
                End If

            End If

            frm.Close()
            frm = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "DrateZo")
        End Try

    End Sub

    ''' <summary>
    ''' Clears the plot key and text; info_lotti.particella keeps its last value.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        info_lotti.fkfondo_1 = 0
        txtfondo.Text = ""
    End Sub

    Private Sub cmblistamagazzini_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmblistamagazzini.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Runs only when the user commits a choice, not when code sets Text. It changes the warehouse
    ''' key, drops the container and reloads the containers. Late binding is case-insensitive, so
    ''' .value reads the items' Value property.
    ''' </summary>
    Private Sub cmblistamagazzini_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmblistamagazzini.SelectionChangeCommitted
        info_lotti.fk_magazzino = cmblistamagazzini.SelectedItem.value
        info_lotti.fk_recipiente = 0
        carica_recipienti()

    End Sub

    Private Sub cmbrec_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbrec.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' A real container shows the container-based generator; the blank item with value 0 shows
    ''' Button2 instead.
    ''' </summary>
    Private Sub cmbrec_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbrec.SelectionChangeCommitted
        info_lotti.fk_recipiente = cmbrec.SelectedItem.value
        If info_lotti.fk_recipiente > 0 Then
            btngeneralotto.Visible = True
            Button2.Visible = False
        Else
            btngeneralotto.Visible = False
            Button2.Visible = True
        End If

    End Sub
End Class
