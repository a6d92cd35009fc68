' Drives a form for entering, editing, finding and deleting one corrispettivi record, kept in the
' field info and written through the shared manager mng. The two combos are filled from their own
' managers, and their SelectionChangeCommitted handlers copy the chosen ids into info. Save reads
' the remaining text boxes into info. The flags nuovo, eseguiop and tastiera decide between insert
' and update, and whether closing asks for confirmation.
Imports ixtelio

Public Class view_dettagli_corrispettivi
    ''' <summary>
    ''' True means the next save inserts a new row; it becomes False after a successful save or
    ''' after a record is loaded from the search list.
    ''' </summary>
    Dim nuovo As Boolean = True
    Dim info As New tabella_corrispettivi
    Dim mng As New manager_tabella_corrispettivi(stringa_di_connesione)
    ''' <summary>
    ''' Set True after a successful save and after any delete attempt; while it is False and
    ''' tastiera is True, closing the form asks before discarding.
    ''' </summary>
    Dim eseguiop As Boolean = False
    Dim tastiera As Boolean = False
    '-------------------------------------------------------------------------------------
    'PROCEDURE ...
    Private Sub azzera_campi()

        ' This takes the current date and time, while Load puts only Today in the field.
        txtdata.Text = Now
        txtimporto.Text = ""
        cmbpag.Text = ""
        cmbtipospese.Text = ""
        txtentrate.Text = ""
        txtuscite.Text = ""

    End Sub
    ''' <summary>
    ''' Clears the record in memory but leaves anno unchanged; save assigns a new anno only while
    ''' nuovo is True.
    ''' </summary>
    Private Sub azzera_variabile()

        With info

            .id = 0
            .data = Now
            .importo = 0
            .fktipopag = 0
            .descrizione_pagamento = ""
            .entrate = 0
            .uscite = 0
            .fk_tipocorrispettivo = 0


        End With

    End Sub
    Private Sub carica_tipi_pagamenti()

        Dim indice As Integer

        Try

            ' The first item is a blank entry with value 0, so choosing it sets fktipopag back to
            ' 0. The local list is also called info, which is why the form's record is reached
            ' through Me.info.
            cmbpag.Items.Clear()
            Dim tbl As New manager_tabella_tipi_pagamenti(stringa_di_connesione)
            Dim info As New List(Of tabella_tipi_pagamenti)

            info = tbl.elenco_record

            If Not IsNothing(info) = True Then

                cmbpag.DisplayMember = "descrizione_pagamento"

                cmbpag.Items.Add(New With {.descrizione_pagamento = "", .value = 0})

                For indice = 0 To info.Count - 1
                    cmbpag.Items.Add(New With {.descrizione_pagamento = info.Item(indice).descrizione_pagamento, .value = info.Item(indice).id_pagamento})

                Next

            Else

                Me.info.fktipopag = 0

            End If

        Catch ex As Exception

            MsgBox(ex.Message)
            cmbpag.Items.Clear()
            Me.info.fktipopag = 0

        End Try

    End Sub

    '-------------------------------------------------------------------------------------

    Private Sub view_dettagli_corrispettivi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim risposta As Integer
        ' The prompt appears only after typing with nothing saved or deleted since, for example
        ' after editing a loaded record without saving it.
        If eseguiop = False And tastiera = True Then
            MsgBox("Attenzione non è stato salvata l'operazione", MsgBoxStyle.Exclamation, "DrateZo")
            risposta = MsgBox("Vuoi chiudere lo stesso senza salvare?", MsgBoxStyle.YesNo, "DrateZo")
            If risposta = MsgBoxResult.No Then e.Cancel = True
        End If
    End Sub

    Private Sub view_dettagli_corrispettivi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        tastiera = True
    End Sub


    Private Sub view_dettagli_corrispettivi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtdata.Text = Today
        carica_tipi_pagamenti()
        carica_tipospese()
    End Sub
    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click
        azzera_campi()
        azzera_variabile()
        nuovo = True
        eseguiop = False
    End Sub


    Private Sub btnsalva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalva.Click
        ' On the first save of a new record, the id is taken from contatore_record and the year
        ' from the settings. A failed insert leaves nuovo True, so the next save asks for an id
        ' again.
        Me.Validate()
        If nuovo = True Then

            info.id = mng.contatore_record
            info.anno = My.Settings.anno_esercizio_incorso
        End If


        ' An invalid date stops the save before any field of info changes.
        If IsDate(txtdata.Text) = False Then
            MsgBox("Specificare una data corretta", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        Else
            info.data = CDate(txtdata.Text)
            ' Any amount that is not numeric is stored as 0: "abc" in txtimporto saves importo = 0
            ' with no warning.
            If IsNumeric(txtimporto.Text) = True Then
                info.importo = CDbl(txtimporto.Text)
            Else
                info.importo = 0
            End If


            If IsNumeric(txtentrate.Text) = True Then
                info.entrate = CDbl(txtentrate.Text)
            Else
                info.entrate = 0
            End If

            If IsNumeric(txtuscite.Text) = True Then
                info.uscite = CDbl(txtuscite.Text)
            Else
                info.uscite = 0
            End If

            If nuovo = True Then
                ' The payment and type ids are not read here; they stay as the combo handlers last
                ' set them, or as they were loaded by btncerca.
                Dim flag As Boolean = mng.inserimento_record(info)
                If flag = True Then
                    nuovo = False
                    eseguiop = True
                End If


            Else
                Dim flag As Boolean = mng.aggiornamento_record(info)
                If flag = True Then
                    nuovo = False
                    eseguiop = True
                End If
            End If
        End If

    End Sub

    Private Sub cmbpag_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpag.SelectionChangeCommitted
        ' SelectedItem is one of the anonymous items built in carica_tipi_pagamenti, so .value is
        ' resolved at run time and holds id_pagamento, or 0 for the blank entry.
        info.fktipopag = cmbpag.SelectedItem.value
    End Sub
    Private Sub btnelimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnelimina.Click
        ' A record with id 0, either never saved or just reset, is not sent to elimina_record.
        If info.id > 0 Then

            Dim flag As Boolean = mng.elimina_record(info)

            If flag = True Then
                azzera_campi()
                azzera_variabile()
                nuovo = True
            End If

        End If

        ' This is set even when nothing was deleted, so closing the form afterwards does not
        ' prompt.
        eseguiop = True
    End Sub

    Private Sub btncerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncerca.Click
        Dim visuale As view_lista_corrispettivi = Nothing

        Try

            visuale = New view_lista_corrispettivi
            If visuale.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' Id comes from column 0 and anno from column 7 of the current grid row.
                ' Reordering the list grid's columns breaks this lookup. No row chosen (the list
                ' opens empty until Filtra) leaves the form as it was.
                Dim l_info As New tabella_corrispettivi
                l_info.id = visuale.dtgrid.Item(0, visuale.dtgrid.CurrentCell.RowIndex).Value()
                l_info.anno = visuale.dtgrid.Item(7, visuale.dtgrid.CurrentCell.RowIndex).Value()


                Dim mng_appo As New manager_tabella_corrispettivi(stringa_di_connesione)

                info = mng_appo.dettagli_record(l_info)
                ' Later saves now update the loaded row; setting the combo Text below does not
                ' raise SelectionChangeCommitted, so the foreign keys stay those returned by
                ' dettagli_record.
                nuovo = False

                If Not IsNothing(info) = True Then

                    txtdata.Text = info.data
                    txtimporto.Text = info.importo
                    cmbpag.Text = info.descrizione_pagamento
                    cmbtipospese.Text = info.descrizione_tipo_corr
                    txtentrate.Text = info.entrate
                    txtuscite.Text = info.uscite

                Else
                    ' If no record comes back, this form is closed and disposed, not just left
                    ' empty.
                    Me.Dispose()
                End If

            End If

            visuale.Close()

        Catch ex As Exception
        Finally
            ' Any error in the lookup is ignored, and the list form is disposed in every case.
            If Not IsNothing(visuale) Then visuale.Dispose()
        End Try
    End Sub

    Private Sub txtimporto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtimporto.KeyPress
        ' Only this box turns a typed "." into ",", so a key sequence like 12.5 arrives as 12,5
        ' before IsNumeric and CDbl read it in the current culture; the entrate and uscite boxes
        ' are not changed this way.
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If
    End Sub

    Private Sub btncercasoggetto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncercasoggetto.Click

        Try
            Using visuale_corrispettivi As New view_lista_tipocorrispettivo()
            If visuale_corrispettivi.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' After the type list is closed with OK, the combo is reloaded and the current
                ' choice is cleared, so a type that may have been changed there is not kept on the
                ' record.
                carica_tipospese()
                info.fk_tipocorrispettivo = 0
                cmbtipospese.Text = ""
            End If
            End Using
        Catch ex As Exception
            carica_tipospese()
        End Try

    End Sub

    ''' <summary>
    ''' Works like carica_tipi_pagamenti for the corrispettivo types: it adds a blank entry with
    ''' value 0 first, and on failure it leaves the combo empty and fk_tipocorrispettivo at 0.
    ''' </summary>
    Private Sub carica_tipospese()
        Dim indice As Integer

        Try

            cmbtipospese.Items.Clear()
            Dim tbl As New manager_tabella_tipo_corrispettivo(stringa_di_connesione)
            Dim info As New List(Of tabella_tipo_corrispettivo)

            info = tbl.elenco_record

            If Not IsNothing(info) = True Then

                cmbtipospese.DisplayMember = "descrizione_corr"

                cmbtipospese.Items.Add(New With {.descrizione_corr = "", .value = 0})

                For indice = 0 To info.Count - 1
                    cmbtipospese.Items.Add(New With {.descrizione_corr = info.Item(indice).descrizione, .value = info.Item(indice).id_tipocorrispettivo})

                Next

            Else

                Me.info.fk_tipocorrispettivo = 0

            End If

        Catch ex As Exception

            MsgBox(ex.Message)
            cmbtipospese.Items.Clear()
            Me.info.fk_tipocorrispettivo = 0

        End Try

    End Sub
    Private Sub cmbtipospese_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipospese.SelectedIndexChanged

    End Sub

    Private Sub cmbtipospese_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipospese.SelectionChangeCommitted
        ' value holds id_tipocorrispettivo of the chosen item, or 0 for the blank first entry.
        info.fk_tipocorrispettivo = cmbtipospese.SelectedItem.value()
    End Sub
End Class
