' Edits one record of type tabella_nomeclatore_magazzino, held in the field info, and loads,
' inserts, updates and deletes it through the form-wide manager_tabella_nomeclatore_magazzino. The
' flag nuovo decides on save whether info is inserted under the id from contatore_record or
' updated in place. It is True after load, clear and delete, and becomes False once a record is
' picked in the search dialog or a save succeeds. Register combos and the product and
' document-type lookups copy their chosen ids into info as the user acts, so controls and info are
' kept in step by hand.
Imports ixtelio

Public Class view_dettagli_nomeclatore_sian
    ''' <summary>
    ''' The record being edited. Every handler reads or writes this one object, and btncerca_Click
    ''' replaces it with the object returned by dettagli_record.
    ''' </summary>
    Dim info As New tabella_nomeclatore_magazzino
    ''' <summary>
    ''' Built once with the form. Several handlers declare a local mng that shadows this field
    ''' inside their own body.
    ''' </summary>
    Dim mng As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
    ''' <summary>
    ''' True means the next save inserts a new record. False means it updates the record already in
    ''' info.
    ''' </summary>
    Dim nuovo As Boolean
    Private Sub view_dettagli_nomeclatore_sian_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Sets the result to OK whichever way the window is closed, including the title-bar
        ' button.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub view_dettagli_nomeclatore_sian_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        carica_registro_scarico()
        carica_registro_carico()

        ' A freshly opened form has no loaded record, so its first save inserts.
        nuovo = True
    End Sub
    ''' <summary>
    ''' Rebuilds the unloading-register combo from elenco_record. If the list comes back Nothing or
    ''' loading throws, info.fk_registro_scarico is set to 0 so info does not point at a register
    ''' the combo no longer offers. After an exception the combo stays empty.
    ''' </summary>
    Private Sub carica_registro_scarico()
        Try
            cmbregscar.Items.Clear()
            Dim mng As New manager_tabella_registro_movimenti(stringa_di_connesione)
            Dim listaregistro As New List(Of tabella_registro_movimenti)

            listaregistro = mng.elenco_record
            If Not IsNothing(listaregistro) Then
                cmbregscar.DisplayMember = "descrizione"
                ' A leading blank item with Value 0 lets the user choose no register. Committing
                ' it writes 0 into the foreign key.
                cmbregscar.Items.Add(New With {.descrizione = "", .Value = 0})
                For z = 0 To listaregistro.Count - 1
                    ' Items are anonymous objects. DisplayMember shows their descrizione, and
                    ' their Value is read at run time in the SelectionChangeCommitted handlers.
                    cmbregscar.Items.Add(New With {.descrizione = listaregistro(z).descrizione, .Value = listaregistro(z).id_registro})
                Next
            Else
                info.fk_registro_scarico = 0
            End If
        Catch ex As Exception
            cmbregscar.Items.Clear()
            info.fk_registro_scarico = 0
        End Try
    End Sub
    ''' <summary>
    ''' Same as carica_registro_scarico, but for the loading-register combo and fk_registro_carico.
    ''' Each routine queries the register list on its own.
    ''' </summary>
    Private Sub carica_registro_carico()
        Try
            cmbregcar.Items.Clear()
            Dim mng As New manager_tabella_registro_movimenti(stringa_di_connesione)
            Dim listaregistro As New List(Of tabella_registro_movimenti)

            listaregistro = mng.elenco_record
            If Not IsNothing(listaregistro) Then

                cmbregcar.DisplayMember = "descrizione"
                cmbregcar.Items.Add(New With {.descrizione = "", .Value = 0})
                For z = 0 To listaregistro.Count - 1
                    cmbregcar.Items.Add(New With {.descrizione = listaregistro(z).descrizione, .Value = listaregistro(z).id_registro})

                Next
            Else
                info.fk_registro_carico = 0
            End If
        Catch ex As Exception
            cmbregcar.Items.Clear()
            info.fk_registro_carico = 0
        End Try
    End Sub
    ''' <summary>
    ''' Clears controls only and leaves info untouched, so callers pair it with azzera_variabile.
    ''' Blanking a combo's Text does not change the register keys in info.
    ''' </summary>
    Private Sub azzera_campi()

        txtds.Text = ""
        chkcar.Checked = False
        cmbregcar.Text = ""
        chkscar.Checked = False
        cmbregscar.Text = ""
        txtcodsian.Text = ""
        chksian_carico.Checked = False
        chksian_scarico.Checked = False
        txtcodice.Text = ""

        chkgenera.Checked = False
        chkconfezio.Checked = False
        chkcompdoc.Checked = False
        cmbprodotti.Text = ""
        opzsurec.Checked = False
        opzsulotti.Checked = False
        opzsuprod.Checked = False
        txtnote.Text = ""
        txtidop.Text = ""
        txtndoc.Text = ""
        txtldoc.Text = ""

        chkvendita.Checked = False
        chkacquisto.Checked = False
        txttipodoc.Text = ""
    End Sub
    ''' <summary>
    ''' Resets the listed fields of info to 0, empty or False. Fields not named here, such as
    ''' carico, scarico and varieta, keep their previous values.
    ''' </summary>
    Private Sub azzera_variabile()
        With info
            .id_nomeclatore = 0
            .descrizione = ""
            .fk_registro_scarico = 0
            .fk_registro_carico = 0
            .descrizione_registro_carico = ""
            .descrizione_registro_scarico = ""
            .codice_sian = ""
            .sian_carico = False
            .sian_scarico = False
            .codice = ""
            .genera_lotto_di_entrata = False
            .confezionamento = False
            .compila_documento = False
            .fk_articolo_destinazione = 0
            .opz_lotti = False
            .opz_prod = False
            .opz_recipiente = False
            .annotazioni = ""
            .id_operazione = 0
            .numero_documento = 0
            .lettera_doc = ""
            .genera_vendita = False
            .genera_acquisto = False
            .fktipodoc = 0
            .descrizionetipodocumento = ""
        End With
    End Sub

    Private Sub btnnuovo_Click(sender As Object, e As EventArgs) Handles btnnuovo.Click
        azzera_campi()

        azzera_variabile()

        nuovo = True
    End Sub

    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' A record may generate a purchase or a sale, not both. Save stops before anything in info
        ' is changed.
        If chkacquisto.Checked = True And chkvendita.Checked = True Then
            MsgBox("Attenzione non è possibile specificare entrambi gli acquisti e vendite", MsgBoxStyle.Critical, "DrateZo")
            Exit Sub
        End If

        ' Non-numeric text, including an empty box, becomes "0" so that the range check and CInt
        ' below get a number.
        If IsNumeric(txtidop.Text) = False Then
            txtidop.Text = 0
        End If
        If IsNumeric(txtndoc.Text) = False Then
            txtndoc.Text = 0
        End If
        ' Rejects values CInt would overflow. For example, "3000000000" rounds to 3e9, which is
        ' above 2147483647, so save stops with a message.
        If fuori_intervallo(txtidop.Text) Or fuori_intervallo(txtndoc.Text) Then
            MsgBox("Attenzione valore numerico fuori intervallo", MsgBoxStyle.Critical, "DrateZo")
            Exit Sub
        End If

        With info
            ' Only new records take an id from contatore_record. Updates keep the id that
            ' btncerca_Click or an earlier insert left in info.
            If nuovo = True Then
                .id_nomeclatore = mng.contatore_record
            End If
            .descrizione = txtds.Text
            ' Register, product and document-type keys are not read from controls here. They are
            ' already in info, placed by the combo and lookup handlers.
            .carico = chkcar.Checked
            .scarico = chkscar.Checked

            .codice_sian = txtcodsian.Text
            .sian_carico = chksian_carico.Checked
            .sian_scarico = chksian_scarico.Checked
            .codice = txtcodice.Text

            .genera_lotto_di_entrata = chkgenera.Checked
            .confezionamento = chkconfezio.Checked
            .compila_documento = chkcompdoc.Checked
            .opz_recipiente = opzsurec.Checked
            .opz_prod = opzsuprod.Checked
            .opz_lotti = opzsulotti.Checked
            .annotazioni = txtnote.Text
            ' Both boxes now hold numeric text within Integer range. CInt rounds half to even, so
            ' "2.5" becomes 2.
            .id_operazione = CInt(txtidop.Text)
            .numero_documento = CInt(txtndoc.Text)
            .lettera_doc = txtldoc.Text

            .genera_acquisto = chkacquisto.Checked
            .genera_vendita = chkvendita.Checked

        End With


        ' After a successful insert nuovo turns False, so the next save updates the same id. If
        ' the insert fails, nuovo stays True and the next save takes a fresh counter value. Only
        ' the insert branch shows a message.
        If nuovo = True Then
            If mng.inserimento_record_aggiornato(info) = True Then
                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
                nuovo = False
            End If
        Else
            If mng.aggiornamento_record_aggiornato(info) = True Then
                nuovo = False

            End If
        End If
    End Sub

    ''' <summary>
    ''' Rounds before comparing, to match CInt. 2147483647.4 rounds to 2147483647 and passes, while
    ''' 2147483647.6 rounds to 2147483648 and is out of range. Callers make sure the text is numeric
    ''' first, so CDbl does not fail.
    ''' </summary>
    Private Function fuori_intervallo(testo As String) As Boolean
        Dim valore As Double = Math.Round(CDbl(testo))
        Return valore > Integer.MaxValue OrElse valore < Integer.MinValue
    End Function

    ''' <summary>
    ''' SelectedItem is one of the anonymous items, and its Value is resolved at run time; the blank
    ''' item gives 0. The key changes only when the user commits a choice, not when Text is set in
    ''' code.
    ''' </summary>
    Private Sub cmbregscar_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbregscar.SelectionChangeCommitted
        With info
            .fk_registro_scarico = cmbregscar.SelectedItem.value
        End With
    End Sub

    Private Sub cmbregcar_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbregcar.SelectionChangeCommitted
        With info
            .fk_registro_carico = cmbregcar.SelectedItem.value
        End With
    End Sub

    ''' <summary>
    ''' Deletes only when info holds a positive id, meaning a record was loaded or inserted. On
    ''' success the form returns to the new-record state; otherwise nothing changes.
    ''' </summary>
    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        If info.id_nomeclatore > 0 Then
            If mng.elimina_record(info) = True Then

                azzera_campi()

                azzera_variabile()

                nuovo = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' After the register list dialog returns OK, both combos are reloaded because they show the
    ''' same register list. Both keys in info are reset to 0, so a register must be chosen again.
    ''' </summary>
    Private Sub btnaggregscar_Click(sender As Object, e As EventArgs) Handles btnaggregscar.Click
        Try
            Dim registro As New view_lista_registro_mov

            If registro.ShowDialog() = DialogResult.OK Then
                carica_registro_scarico()
                carica_registro_carico()
                info.fk_registro_carico = 0
                info.fk_registro_scarico = 0
                cmbregscar.Text = ""
                registro.Close()
                registro = Nothing
            End If
        Catch ex As Exception
            ' On an exception only the unloading-register combo is reloaded.
            carica_registro_scarico()
        End Try

    End Sub

    ''' <summary>
    ''' Same as btnaggregscar_Click, but only the loading-register combo's text is blanked. On
    ''' failure both combos are reloaded.
    ''' </summary>
    Private Sub btnaggregcar_Click(sender As Object, e As EventArgs) Handles btnaggregcar.Click
        Try
            Dim registro As New view_lista_registro_mov

            If registro.ShowDialog() = DialogResult.OK Then
                carica_registro_carico()
                carica_registro_scarico()
                info.fk_registro_scarico = 0
                info.fk_registro_carico = 0
                cmbregcar.Text = ""
                registro.Close()
                registro = Nothing
            End If
        Catch ex As Exception
            carica_registro_carico()
            carica_registro_scarico()
        End Try
    End Sub

    ''' <summary>
    ''' Column 0 of the grid's current row gives the id to load. The check on CurrentCell prevents
    ''' reading a row when nothing is selected. nuovo is set False before loading, so a later save
    ''' updates this id.
    ''' </summary>
    Private Sub btncerca_Click(sender As Object, e As EventArgs) Handles btncerca.Click
        Try
            Dim ricerca As New view_lista_nomeclatore_sian

            If ricerca.ShowDialog() = DialogResult.OK AndAlso ricerca.dtgrid.CurrentCell IsNot Nothing Then
                nuovo = False
                info.codice = ""
                info.id_nomeclatore = ricerca.dtgrid.Item(0, ricerca.dtgrid.CurrentCell.RowIndex).Value
                info = mng.dettagli_record(info)

                txtds.Text = info.descrizione
                chkcar.Checked = info.carico
                ' Combos receive only their Text, not a selected item. The register keys come from
                ' dettagli_record, so saving without touching the combos keeps them.
                cmbregcar.Text = info.descrizione_registro_carico
                chkscar.Checked = info.scarico

                cmbregscar.Text = info.descrizione_registro_scarico

                txtcodsian.Text = info.codice_sian
                chksian_scarico.Checked = info.sian_scarico
                chksian_carico.Checked = info.sian_carico
                txtcodice.Text = info.codice

                chkgenera.Checked = info.genera_lotto_di_entrata
                chkconfezio.Checked = info.confezionamento
                chkcompdoc.Checked = info.compila_documento
                cmbprodotti.Text = info.descrizione_articolo_destinazione
                ' The variety goes on a second line. For example, description "X" with varieta "Y"
                ' shows "X", a line break, then "Varietà: Y".
                If info.varieta <> "" Then
                    cmbprodotti.Text = cmbprodotti.Text & vbCrLf & "Varietà: " & info.varieta
                End If

                opzsurec.Checked = info.opz_recipiente
                opzsulotti.Checked = info.opz_lotti
                opzsuprod.Checked = info.opz_prod
                txtnote.Text = info.annotazioni
                txtidop.Text = info.id_operazione
                txtndoc.Text = info.numero_documento
                txtldoc.Text = info.lettera_doc

                chkacquisto.Checked = info.genera_acquisto
                chkvendita.Checked = info.genera_vendita
                txttipodoc.Text = info.descrizionetipodocumento


            End If
            ' The dialog is closed whether or not a record was picked.
            ricerca.Close()
            ricerca = Nothing

        Catch ex As Exception
            ' A failed load leaves no record selected, so the next save inserts.
            info = New tabella_nomeclatore_magazzino
            azzera_variabile()
            azzera_campi()
            nuovo = True
        End Try
    End Sub

    ''' <summary>
    ''' Loads the chosen product through manager_tabella_articoli to get its description and
    ''' cultivar, and stores its id as the destination article. If anything throws, including having
    ''' no current grid cell, the key falls back to 0 while the text box keeps its content.
    ''' </summary>
    Private Sub btncercaprodotto_Click(sender As Object, e As EventArgs) Handles btncercaprodotto.Click
        Try
            Dim ricerca As New view_lista_prodotti_sian
            Dim x As New tabella_articoli
            Dim mng As New manager_tabella_articoli(stringa_di_connesione)
            If ricerca.ShowDialog() = DialogResult.OK Then
                x.id_prodotto = ricerca.dtgrid.Item(0, ricerca.dtgrid.CurrentCell.RowIndex).Value
                x = mng.dettagli_record(x)
                info.fk_articolo_destinazione = x.id_prodotto
                cmbprodotti.Text = x.descrizione
                If x.descrizione_cultivar <> "" Then
                    cmbprodotti.Text = cmbprodotti.Text & vbCrLf & "Varietà: " & x.descrizione_cultivar
                End If

                ricerca.Close()
                ricerca = Nothing

            End If


        Catch ex As Exception
            info.fk_articolo_destinazione = 0
        End Try
    End Sub

    ''' <summary>
    ''' Unlinks the destination product in both info and the display.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        info.fk_articolo_destinazione = 0
        cmbprodotti.Text = ""
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles opzsuprod.CheckedChanged

    End Sub

    ''' <summary>
    ''' Asks for confirmation before resetting the operations counter through a fresh manager.
    ''' MsgBoxResult.Yes and DialogResult.Yes both have the value 6, so the comparison matches a Yes
    ''' answer.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim rsp As Integer

        rsp = MsgBox("Sei sicuro di voler azzerare il contatore operazioni?", MsgBoxStyle.YesNo, "DrateZo")
        If rsp = DialogResult.Yes Then
            Dim mng As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)

            If mng.azzera_numero_operazioni = True Then
                MsgBox("Operazione eseguita con successo", MsgBoxStyle.Information, "DrateZo")

            End If

            mng = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same as ToolStripButton1_Click, but resets the documents counter through
    ''' azzera_numero_documenti.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim rsp As Integer

        rsp = MsgBox("Sei sicuro di voler azzerare il contatore documenti?", MsgBoxStyle.YesNo, "DrateZo")
        If rsp = DialogResult.Yes Then
            Dim mng As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)

            If mng.azzera_numero_documenti = True Then
                MsgBox("Operazione eseguita con successo", MsgBoxStyle.Information, "DrateZo")

            End If

            mng = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Column 0 of the document-type grid is stored as the id and column 1 is shown as the
    ''' description. Exceptions are swallowed, so info keeps whatever was assigned before the
    ''' failure.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim ricerca As New view_lista_tipodoc

            If ricerca.ShowDialog() = DialogResult.OK Then
                With info
                    .fktipodoc = ricerca.dtgrid.Item(0, ricerca.dtgrid.CurrentCell.RowIndex).Value
                    txttipodoc.Text = ricerca.dtgrid.Item(1, ricerca.dtgrid.CurrentCell.RowIndex).Value
                End With

            End If
            ricerca.Close()
            ricerca = Nothing

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlinks the document type in both info and the text box.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        With info
            .fktipodoc = 0
            txttipodoc.Text = ""
        End With
    End Sub
End Class
