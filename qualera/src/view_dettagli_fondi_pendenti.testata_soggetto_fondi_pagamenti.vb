' Header form for a "fondi" movement. The user picks a subject from a modal list, and that
' subject's "fondi" records fill cmbfondi. Choosing one fills the plot text and can preset the
' article and cultivar from its linked fkacqua article. The handlers share the selected keys and
' dates through info_testata. The tastiera and eseguiop flags decide whether closing asks before
' discarding unsaved work. Load must find a default warehouse before it fills the payment-type and
' bank combos and reads company record 1.
Imports ixtelio

Partial Public Class view_dettagli_fondi_pendenti
    Inherits System.Windows.Forms.Form

    Private Sub messaggio()
        ' Shows a fixed critical error box that carries no detail from any exception.
        MsgBox("Errore transazione", MsgBoxStyle.Critical, "DrateZo")
    End Sub
   
    Sub conta_partite()
        ' The label reports the grid's current row count, so three rows show "Partite inserite=
        ' 3".
        lbltot.Text = "Partite inserite= " & dtgrid.Rows.Count
    End Sub

    Private Sub btnlistaanag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlistaanag.Click
        Try


            ' The subject id comes from column 0 of the list's current row, and the full record is
            ' then loaded by that id. Any exception here, such as a missing current cell, resets
            ' fksoggetto to 0 and empties the search text.
            Dim lista As New view_lista_anagrafica
            If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim anagrafica As New manager_tabella_anagrafica(stringa_di_connesione)
                Dim record As New tabella_anagrafica
                record.id_anagrafica = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
                record = anagrafica.dettagli_record(record)
                info_testata.fksoggetto = record.id_anagrafica
                txtcercaanagrafica.Text = record.denominazione
                ' Reloading the "fondi" for the new subject also clears any plot chosen for the
                ' previous subject.
                carica_fondi(record.id_anagrafica)
            End If
            lista.Close()
            lista = Nothing
            ' Marks the form as edited and not saved, so FormClosing will ask for confirmation.
            tastiera = True
            eseguiop = False
        Catch ex As Exception
            info_testata.fksoggetto = 0
            txtcercaanagrafica.Text = ""
        End Try
        txtcercaanagrafica.Focus()
    End Sub
    ''' <summary>
    ''' Clears the combo and every plot-related field of info_testata first. This way a subject with
    ''' no records, or a failing query, leaves fkfondo at 0.
    ''' </summary>
    Private Sub carica_fondi(ByVal id_anagrafica As Integer)
        Try
            cmbfondi.Items.Clear()
            cmbfondi.Text = ""
            txtpart.Text = ""
            info_testata.fkfondo = 0
            info_testata.nome_fondo = ""
            info_testata.particella = ""
            txtpart.Text = ""
           
            Dim fondi As New manager_tabella_fondi(stringa_di_connesione)
            Dim dt_fondi As New List(Of tabella_fondi)
            Dim r_fondi As New tabella_fondi
            r_fondi.fkanagrafica = id_anagrafica
            dt_fondi = fondi.elenco_record(r_fondi)
            If Not IsNothing(dt_fondi) Then
                cmbfondi.DisplayMember = "descrizione_fondo"
                ' A blank first item with value 0 lets the user go back to "no plot". Each later
                ' item is an anonymous object whose value is id_terreno. SelectionChangeCommitted
                ' reads it late-bound through SelectedItem.value.
                cmbfondi.Items.Add(New With {.descrizione_fondo = "", .value = 0})
                For i As Integer = 0 To dt_fondi.Count - 1
                    cmbfondi.Items.Add(New With {.descrizione_fondo = dt_fondi.Item(i).descrizione_fondo, .value = dt_fondi.Item(i).id_terreno})
                Next
            Else
                info_testata.fkfondo = 0
                info_testata.nome_fondo = ""
                info_testata.particella = ""
                txtpart.Text = ""

            End If
        Catch ex As Exception
            cmbfondi.Items.Clear()
            info_testata.fkfondo = 0
            info_testata.nome_fondo = ""
            info_testata.particella = ""
            txtpart.Text = ""


        End Try
    End Sub
    ''' <summary>
    ''' Fills cmbpagamenti the same way as the plot combo. A blank item with value 0 comes first,
    ''' then one item per payment type, with id_pagamento as the value. Errors are shown to the
    ''' user.
    ''' </summary>
    Private Sub carica_tipi_pagamenti()

        Try
            cmbpagamenti.Items.Clear()
            Dim fasce As New manager_tabella_tipi_pagamenti(stringa_di_connesione)
            Dim datatable_fasce As New List(Of tabella_tipi_pagamenti)
            datatable_fasce = fasce.elenco_record
            If Not IsNothing(datatable_fasce) Then

                cmbpagamenti.DisplayMember = "descrizione_pagamento"
                cmbpagamenti.Items.Add(New With {.descrizione_pagamento = "", .value = 0})
                For i As Integer = 0 To datatable_fasce.Count - 1

                    cmbpagamenti.Items.Add(New With {.descrizione_pagamento = datatable_fasce.Item(i).descrizione_pagamento, .value = datatable_fasce.Item(i).id_pagamento})
                Next

            Else


                info_testata.fktipopagamento = 0
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            cmbpagamenti.Items.Clear()
            info_testata.fktipopagamento = 0

        End Try
    End Sub
    ''' <summary>
    ''' Fills cmbbanca with a blank item of value 0, then one item per bank, with id_banca as the
    ''' value. Any exception empties the combo and resets fkbanca.
    ''' </summary>
    Private Sub carica_banche()
        Try

            cmbbanca.Items.Clear()
            Dim banche As New manager_tabella_banca(stringa_di_connesione)
            Dim dt As New List(Of tabella_banche)
            If Not IsNothing(banche) Then
                dt = banche.elenco_record
                cmbbanca.DisplayMember = "descrizione_banca"
                cmbbanca.Items.Add(New With {.descrizione_banca = "", .value = 0})
                For i As Integer = 0 To dt.Count - 1
                    cmbbanca.Items.Add(New With {.descrizione_banca = dt.Item(i).descrizione_banca, .value = dt.Item(i).id_banca})
                Next
            Else
                info_testata.fkbanca = 0
            End If

        Catch ex As Exception

            cmbbanca.Items.Clear()
            info_testata.fkbanca = 0
        End Try
    End Sub
    Private Sub cmbfondi_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbfondi.SelectionChangeCommitted
        ' Picking the blank item gives 0 for both fkfondo and the lookup id.
        info_testata.fkfondo = cmbfondi.SelectedItem.value
        Dim r_f As New tabella_fondi
        Dim m_f As New manager_tabella_fondi(stringa_di_connesione)


        r_f.id_terreno = cmbfondi.SelectedItem.value
        ' When the lookup returns Nothing, the plot text and fkfondo are cleared.
        r_f = m_f.dettagli_record(r_f)
        If Not IsNothing(r_f) Then


            info_testata.particella = r_f.particella
            info_testata.nome_fondo = r_f.descrizione_fondo
            ' The text box shows two lines: the plot name, then "Foglio/Particella: " followed by
            ' the parcel value.
            txtpart.Text = info_testata.nome_fondo & vbCrLf & "Foglio/Particella: " & info_testata.particella
            ' A plot with a linked fkacqua article presets fkarticolo, fk_cultivar and their
            ' display texts. This is the same result as picking the article by hand in
            ' btnlistaartcarico_Click. For example, fkacqua 12 loads article 12 and copies its
            ' id_prodotto and fk_cultivar.
            If r_f.fkacqua > 0 Then
                Dim m_a As New manager_tabella_articoli(stringa_di_connesione)
                Dim r_a As New tabella_articoli
                r_a.id_prodotto = r_f.fkacqua
                r_a = m_a.dettagli_record(r_a)

                With info_testata
                    .fkarticolo = r_a.id_prodotto
                    .fk_cultivar = r_a.fk_cultivar
                End With

                cmbartcarico.Text = r_a.descrizione
                txttp.Text = r_a.descrizione_cultivar
                m_a = Nothing
                r_a = Nothing
            End If

        Else
            txtpart.Text = ""
            info_testata.fkfondo = 0

        End If
    End Sub

    Private Sub view_dettagli_fondi_pendenti_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub view_dettagli_fondi_pendenti_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Moving focus and calling Validate makes the control being edited commit its pending
        ' value.
        txtcod.Focus()
        Me.Validate()
    End Sub

    Private Sub view_dettagli_fondi_pendenti_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Moves focus and validates first, so the last edit is committed before the unsaved-work
        ' check.
        txtcod.Focus()
        Me.Validate()
        ' The prompt appears only when a change was made (tastiera) and not saved (eseguiop
        ' False). Answering No cancels the close and keeps the form open.
        If eseguiop = False And tastiera = True Then
            MsgBox("Attenzione non è stato salvata l'operazione", MsgBoxStyle.Exclamation, "DrateZo")
            If MsgBox("Vuoi chiudere lo stesso senza salvare?", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub view_dettagli_fondi_pendenti_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Any keypress seen by the form marks it as edited.
        tastiera = True
    End Sub

    Private Sub view_dettagli_fondi_pendenti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Font size comes from the user settings. The purchase date text starts at today, but
        ' info_testata.data_acquisto is set only when a date is picked from the calendar.
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        Me.txtdataacquisto.Text = Date.Today

        Call carica_magazzino_predefinito()
        ' The check reads info_testata.fk_magazzino right after carica_magazzino_predefinito. If
        ' it is 0, the form is disposed and the rest of the loading is skipped.
        If info_testata.fk_magazzino = 0 Then
            MsgBox("Predefinire prima un magazzino", MsgBoxStyle.Exclamation, "DrateZo")

            Call Me.Dispose()
            Exit Sub
        End If
        Call carica_tipi_pagamenti()
        Call carica_banche()
        ' Company record 1 is read, and its decimali_qta is kept in decqta.
        infaz.id_azienda = 1
        Dim m_azi As New manager_tabella_azienda(stringa_di_connesione)
        infaz = m_azi.dettagli_record(infaz)
        decqta = infaz.decimali_qta
    End Sub

    Private Sub btnlistaartcarico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlistaartcarico.Click
        Try
            ' Once the grid holds rows, the article is locked, so the partite already entered stay
            ' tied to one product.
            If dtgrid.RowCount > 0 Then
                MsgBox("Attenzione non è più possibile modificare il prodotto", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If

            Dim lista As New view_lista_prodotti_sian
            If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim articoli As New manager_tabella_articoli(stringa_di_connesione)
                Dim record As New tabella_articoli
                ' The product id is taken from column 0 of the chosen row. fkarticolo and
                ' fk_cultivar are then set from the loaded record.
                record.id_prodotto = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
                record = articoli.dettagli_record(record)

                With info_testata
                    .fkarticolo = record.id_prodotto
                    .fk_cultivar = record.fk_cultivar
                End With

                cmbartcarico.Text = record.descrizione
                txttp.Text = record.descrizione_cultivar
                lista.Close()
                lista = Nothing
                tastiera = True
                eseguiop = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnagganag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnagganag.Click
        Dim ins_anagrafica As New view_anagrafica

        ' Opens the subject form without waiting for it to close, so the subject chosen here stays
        ' unchanged.
        ins_anagrafica.Show()
    End Sub

    Private Sub btnuidanag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnuidanag.Click

    End Sub

    Private Sub btncercaartcarico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncercaartcarico.Click

        Dim ins_prodotti As New view_prodotti

        ' Opens the product form without waiting for it to close.
        ins_prodotti.Show()
    End Sub


    Private Sub btncercabanca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncercabanca.Click
        Try

            Dim lista As New view_nostrebanche
            ' Sets this option before showing the bank list as a modal dialog. Column 0 of the
            ' chosen row holds the bank id.
            lista.attivadoppoclick = True
            If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim banca As New tabella_banche
                Dim m_banca As New manager_tabella_banca(stringa_di_connesione)
                banca.id_banca = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
                banca = m_banca.dettagli_record(banca)
                ' Sets both the combo text and fkbanca, so what is displayed matches the stored
                ' key.
                cmbbanca.Text = banca.descrizione_banca
                info_testata.fkbanca = banca.id_banca
               
            End If
            lista.Close()
            lista = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btncercatppag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncercatppag.Click
        Try

            Dim lista As New view_lista_tipi_pagamenti
            If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim tipopag As New tabella_tipi_pagamenti
                Dim m_tipopag As New manager_tabella_tipi_pagamenti(stringa_di_connesione)
                ' Column 0 of the chosen row is the payment type id. It is stored in
                ' fktipopagamento, and its description is shown in the combo.
                tipopag.id_pagamento = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
                tipopag = m_tipopag.dettagli_record(tipopag)
                cmbpagamenti.Text = tipopag.descrizione_pagamento
                info_testata.fktipopagamento = tipopag.id_pagamento

            End If
            lista.Close()
            lista = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnaggbanca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaggbanca.Click
        Try
            Dim ins_banca As New view_nostrebanche

            If ins_banca.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' After a bank is added, the combo is rebuilt and the current choice is cleared.
                ' This keeps fkbanca from pointing at an item that is no longer selected.
                carica_banche()
                info_testata.fkbanca = 0
                cmbbanca.Text = ""
            End If
            ins_banca.Close()
            ins_banca = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnaggtppag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaggtppag.Click

        Try
            Dim ins_tppag As New view_tipi_pagamenti
            If ins_tppag.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Rebuilds the payment combo after an insert and clears the previous choice, so
                ' text and key stay consistent.
                carica_tipi_pagamenti()
                info_testata.fktipopagamento = 0
                cmbpagamenti.Text = ""

            End If
            ins_tppag.Close()
            ins_tppag = Nothing
        Catch ex As Exception
        End Try
    End Sub


    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Try


            Dim calendario As New view_calendario
            If calendario.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Stores the picked date both as text and in info_testata.data_acquisto.
                txtdataacquisto.Text = calendario.dataselezionata
                info_testata.data_acquisto = calendario.dataselezionata
            End If
            Call calendario.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try


            Dim calendario As New view_calendario
            If calendario.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Stores the picked document date both in the text box and in
                ' info_testata.data_documento.
                txtdatadocumento.Text = calendario.dataselezionata
                info_testata.data_documento = calendario.dataselezionata
            End If
            Call calendario.Dispose()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Empties every entry control and the grid. The purchase date text goes back to today.
    ''' </summary>
    Private Sub azzera_campi()
        txtcod.Text = ""
        txtdataacquisto.Text = Date.Today
        txtcercaanagrafica.Text = ""
        cmbfondi.Items.Clear()
        txtpart.Text = ""
        cmbartcarico.Text = ""
        txtvalore.Text = ""
        txtstima.Text = ""
        txtdatadocumento.Text = ""
        txtndoc.Text = ""
        cmbpagamenti.Text = ""
        cmbbanca.Text = ""
        txtnote.Text = ""
        chkpag.Checked = False
        chkevaso.Checked = False
        txtnote.Text = ""
        cmbfondi.Text = ""
        txtlotto.Text = ""
        txtpzmd.Text = ""
        txttotqta.Text = ""
        txttp.Text = ""
        dtgrid.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Resets info_testata to zeros and empty strings, with anno set from the current financial
    ''' year in settings. fk_magazzino is not reset, so the warehouse checked at load carries over
    ''' to the next movement.
    ''' </summary>
    Private Sub azzera_variabile()
        With info_testata
            .idfondo = 0
            .contatore = ""
            .anno = My.Settings.anno_esercizio_incorso
            .media = 0
            .data_acquisto = Nothing
            .fksoggetto = 0
            .fkfondo = 0
            .fkarticolo = 0
            .valore = 0
            .stima = 0
            .data_documento = Nothing
            .numero_documento = ""
            .fktipopagamento = 0
            .fkbanca = 0
            .annotazioni = ""
            .pagato = False
            .evaso = False
            .fklotto = 0
            .lotto = ""
            .qtatotale = 0
            .fk_cultivar = 0
        End With

    End Sub
    Private Sub suggerisci_codice()
        Dim m As New manager_tabella_testata_fondi(stringa_di_connesione)
        ' Fills the code box with the next counter value returned by contatore_record_codice.
        txtcod.Text = m.contatore_record_codice
        m = Nothing
    End Sub
    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click
        ' totale_qta_prezzo_medio runs before the confirmation, whatever the answer turns out to
        ' be.
        Call totale_qta_prezzo_medio()
        If MsgBox("Sei sicuro di voler inserire un nuovo movimento?", MsgBoxStyle.YesNo, "DrateZo") = MsgBoxResult.Yes Then
            ' Commits any pending edit before controls and variables are cleared, so the clearing
            ' is not overwritten by a late validation.
            txtcod.Focus()
            Me.Validate()
            Call azzera_campi()
            Call azzera_variabile()
            dtgrid.Rows.Clear()
           
        End If

       
    End Sub
End Class
