Imports ixtelio

Partial Public Class view_prodotti
    Inherits System.Windows.Forms.Form

#Region "barra comandi"

    ''' <summary>
    ''' Copies the fields into info_articoli and writes it through manager_tabella_articoli: a new
    ''' product gets the next id, an edited one is updated.
    ''' </summary>
    Private Sub btnsalva_Click(sender As Object, e As EventArgs) Handles btnsalva.Click
        ' Validate runs the Validating and Validated handlers of the control that has focus, so
        ' those handlers have finished before the field values are copied below.
        Me.Validate()
        With info_articoli
            .codice = txtcodice.Text
            .codice_lotto = txtcodlotto.Text
            .nomeclatura = txtnom.Text
            .descrizione = txtdescrzizione.Text
            .descrizione_cmr = txtdscmr.Text
            .sian = chksian.Checked
            .descrizione_categoria_sian = cmbcatsian.Text
            .descrizione_origine_sian = cmborsian.Text
            ' Specific origins are kept as "id-descrizione" joined by ";", as the lists read them.
            .descrizione_origine_specifica_sian = ""
            ' With rows (3, "X") and (7, "Y") the loop builds "3-X;7-Y". With no rows the field
            ' stays "".
            For i As Integer = 0 To dtgriorspsian.Rows.Count - 1
                If i > 0 Then .descrizione_origine_specifica_sian &= ";"
                .descrizione_origine_specifica_sian &= dtgriorspsian.Item(0, i).Value & "-" & dtgriorspsian.Item(1, i).Value
            Next
            .prima_spremitura = chkprimasprem.Checked
            .estratto_a_freddo = chkef.Checked
            .in_conversione = chkinconv.Checked
            .biologico = chkbio.Checked
            .conto_terzi = chkct.Checked
            .barcode = txtbarcode.Text
            .annotazione = txtannotazioni.Text
            ' Empty or non-numeric text is saved as 0; for example "abc" gives 0. CDbl reads the
            ' text with the current culture, so "12,5" becomes 12.5 only where the comma is the
            ' decimal separator.
            .prezzo_acquistonetto = If(IsNumeric(txtpzacq.Text), CDbl(txtpzacq.Text), 0)
            .prezzo_vendita_netto = If(IsNumeric(txtpzvendnet.Text), CDbl(txtpzvendnet.Text), 0)
            .scorta_minima = If(IsNumeric(txtscortamin.Text), CDbl(txtscortamin.Text), 0)
            .riordino = If(IsNumeric(txtriord.Text), CDbl(txtriord.Text), 0)
            .blocca_prezzo = chkblocca.Checked
            .tipo_listino = txttiplist.Text
            .pred_acqua = rbacqua.Checked
            .pred_dop = rbdop.Checked
            .pred_bio = rbbio.Checked
            .f2 = rbf2.Checked
            .f3 = rbf3.Checked
            .f4 = rbf4.Checked
            .f5 = rbf5.Checked
            ' The nine rows of the price grid are the nine sale lists (pz1..pz9, iv1..iv9).
            For i As Integer = 0 To Math.Min(dtgrid.Rows.Count, 9) - 1
                Dim valore As Object = dtgrid.Item(3, i).Value
                CallByName(info_articoli, "prezzo" & (i + 1), CallType.Let, If(IsNumeric(valore), CDbl(valore), 0))
                CallByName(info_articoli, "ivato_" & (i + 1), CallType.Let, dtgrid.Item(4, i).Value = True)
            Next
        End With

        ' A new product takes its id from contatore_record just before the insert. After a
        ' successful insert, nuovo becomes False so the next save updates the same record, and
        ' eseguiop becomes True so closing no longer warns.
        If nuovo = True Then
            info_articoli.id_prodotto = mng.contatore_record()
            If mng.inserimento_record(info_articoli) = True Then
                nuovo = False
                eseguiop = True
                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
            Else
                ' After a failed insert the id goes back to 0, so the product still counts as
                ' unsaved: delete and duplicate refuse it, and the next save asks for a new
                ' counter.
                info_articoli.id_prodotto = 0
            End If
        Else
            ' A failed update shows nothing here and leaves eseguiop as it was.
            If mng.aggiornamento_record(info_articoli) = True Then
                eseguiop = True
                MsgBox("Aggiornamento avvenuto con successo", MsgBoxStyle.Information, "DrateZo")
            End If
        End If
    End Sub

    Private Sub btnelimina_Click(sender As Object, e As EventArgs) Handles btnelimina.Click
        ' A product that was never saved has no record to delete.
        If nuovo = True Or info_articoli.id_prodotto = 0 Then Exit Sub
        ' The manager asks for confirmation and refuses a product with movements.
        If mng.elimina_record(info_articoli) = True Then
            ' After a deletion the form takes the same path as the new-product button.
            btnnuovo_Click(sender, e)
        End If
    End Sub

    Private Sub btncerca_Click(sender As Object, e As EventArgs) Handles btncerca.Click
        cerca_articolo()
    End Sub

    Private Sub btndupulica_Click(sender As Object, e As EventArgs) Handles btndupulica.ButtonClick
        duplica_articolo()
    End Sub

    Private Sub DuplicaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DuplicaToolStripMenuItem.Click
        duplica_articolo()
    End Sub

    Private Sub CercaCopiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CercaCopiaToolStripMenuItem.Click
        ' The copy is made only when a product was actually loaded. A cancelled or failed search
        ' leaves the screen as it was.
        If cerca_articolo() = True Then duplica_articolo()
    End Sub

    ''' <summary>
    ''' Picks a product from the product list and shows it for editing. True when one was loaded.
    ''' </summary>
    Private Function cerca_articolo() As Boolean
        ' trovato stays False when the list is cancelled, when the record cannot be read, or when
        ' an exception occurs. An exception's message is shown to the user.
        Dim trovato As Boolean = False
        Try
            Dim vista As New view_lista_prodotti_sian
            If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Column 0 of the chosen row in the list holds the product id.
                trovato = carica_dettagli_articolo(vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value)
            End If
            vista.Close()
            vista = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return trovato
    End Function

    ''' <summary>
    ''' The product on screen becomes a new one with the next code; barcode and image belong to
    ''' the original and are not carried over.
    ''' </summary>
    Private Sub duplica_articolo()
        ' An id of 0 means there is no saved product to copy.
        If info_articoli.id_prodotto = 0 Then
            MsgBox("Specificare il prodotto", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' With the id reset to 0 and nuovo set to True, the next save inserts a new record.
        ' Categories, prices and the other fields stay as they were on screen.
        info_articoli.id_prodotto = 0
        info_articoli.path_articolo = ""
        If Not IsNothing(PictureBox1.Image) Then
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing
        End If
        txtbarcode.Text = ""
        suggerisci_codice()
        nuovo = True
        ' Clearing eseguiop makes closing ask for confirmation again whenever tastiera is True.
        eseguiop = False
    End Sub

    ''' <summary>
    ''' Shows the saved product idarticolo in the fields. False when it cannot be read.
    ''' </summary>
    Private Function carica_dettagli_articolo(ByVal idarticolo As Integer) As Boolean
        Dim articolo As New tabella_articoli
        articolo.id_prodotto = idarticolo
        ' dettagli_record returns Nothing when no record matches. The function then returns before
        ' azzera_campi, so the fields on screen are not touched.
        articolo = mng.dettagli_record(articolo)
        If IsNothing(articolo) Then Return False
        ' azzera_campi empties both grids and the image, and writes a suggested code. Every field
        ' is then overwritten from the loaded record, including that code.
        azzera_campi()
        info_articoli = articolo
        ' The loaded product counts as saved: a later save updates it, and closing without changes
        ' gives no warning.
        nuovo = False
        eseguiop = True
        With info_articoli
            txtcodice.Text = .codice
            txtcodlotto.Text = .codice_lotto
            txtnom.Text = .nomeclatura
            txtdescrzizione.Text = .descrizione
            txtdscmr.Text = .descrizione_cmr
            cmbregistro.Text = .descrizione_registro
            chksian.Checked = .sian
            cmbcatsian.Text = .descrizione_categoria_sian
            cmborsian.Text = .descrizione_origine_sian
            If .descrizione_origine_specifica_sian <> "" Then
                For Each voce As String In Split(.descrizione_origine_specifica_sian, ";")
                    ' Splitting with a limit of 2 breaks only at the first "-", so "3-A-B" gives
                    ' id "3" and description "A-B". An entry with no "-" gets an empty
                    ' description.
                    Dim parti() As String = Split(voce, "-", 2)
                    dtgriorspsian.Rows.Add(parti(0), If(parti.Length > 1, parti(1), ""))
                Next
            End If
            chkprimasprem.Checked = .prima_spremitura
            chkef.Checked = .estratto_a_freddo
            chkinconv.Checked = .in_conversione
            chkbio.Checked = .biologico
            chkct.Checked = .conto_terzi
            cmbcultivar.Text = .descrizione_cultivar
            cnbum.Text = .descrizione_um
            txtbarcode.Text = .barcode
            cmbfornitore.Text = .denominazione_anagrafica
            txtannotazioni.Text = .annotazione
            ' carica_sottocategorie clears the subcategory, so it is set again after it.
            Dim sottocategoria As Integer = .fk_idsottocategoria
            cmbcategoria.Text = .descrizione_categoria
            carica_sottocategorie(.fk_idcategoria)
            .fk_idsottocategoria = sottocategoria
            cmbsottocategoria.Text = .descrizione_sottocategoria
            txtpzacq.Text = .prezzo_acquistonetto
            ' The combo shows the code and the description together, so code "A" and description
            ' "B" display as "A - B".
            cmbaliquota.Text = .cod_iva & " - " & .descrizione_iva
            txtscortamin.Text = .scorta_minima
            txtriord.Text = .riordino
            chkblocca.Checked = .blocca_prezzo
            txtpzvendnet.Text = .prezzo_vendita_netto
            txttiplist.Text = .tipo_listino
            rbacqua.Checked = .pred_acqua
            rbdop.Checked = .pred_dop
            rbbio.Checked = .pred_bio
            rbf2.Checked = .f2
            rbf3.Checked = .f3
            rbf4.Checked = .f4
            rbf5.Checked = .f5
            ' carica_9listini fills the grid rows first. Columns 3 and 4 are then overwritten with
            ' the product's stored prices and flags, at most for the first nine rows.
            carica_9listini()
            For i As Integer = 0 To Math.Min(dtgrid.Rows.Count, 9) - 1
                dtgrid.Item(3, i).Value = CallByName(info_articoli, "prezzo" & (i + 1), CallType.Get)
                dtgrid.Item(4, i).Value = CallByName(info_articoli, "ivato_" & (i + 1), CallType.Get)
            Next
            ' The image is copied into memory, so its file stays free for "Elimina Immagine".
            If .path_articolo <> "" AndAlso IO.File.Exists(.path_articolo) Then
                ' Copying into a new Bitmap and disposing the loaded image at once releases the
                ' file.
                Using immagine As Image = Image.FromFile(.path_articolo)
                    PictureBox1.Image = New Bitmap(immagine)
                End Using
            End If
        End With
        Return True
    End Function

#End Region

#Region "tabelle collegate"

    ''' <summary>
    ''' The list is reopened after the dialog closes, so entries added in the dialog appear in the
    ''' combo. The chosen id is then read back from the database, and only on success do the foreign
    ''' key and the text change. Any exception only reloads the combo, without a message.
    ''' </summary>
    Private Sub btnreg_Click(sender As Object, e As EventArgs) Handles btnreg.Click
        Try
            Dim vista As New view_lista_registro_mov
            If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
                carica_registro()
                Dim registro As New tabella_registro_movimenti
                registro.id_registro = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                registro = New manager_tabella_registro_movimenti(stringa_di_connesione).dettagli_record(registro)
                If Not IsNothing(registro) Then
                    info_articoli.fkregistro = registro.id_registro
                    cmbregistro.Text = registro.descrizione
                End If
            End If
            vista.Close()
            vista = Nothing
        Catch ex As Exception
            carica_registro()
        End Try
    End Sub

    ''' <summary>
    ''' Works like the register picker, but for the SIAN category.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim vista As New view_lista_categorie_sian
            If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
                carica_categorie_sian()
                Dim categoria As New tabella_categorie_sian
                categoria.id_categoria = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                categoria = New manager_tabella_categoria_sian(stringa_di_connesione).dettagli_record(categoria)
                If Not IsNothing(categoria) Then
                    info_articoli.fk_categoria_sian = categoria.id_categoria
                    cmbcatsian.Text = categoria.descrizione_categoria
                End If
            End If
            vista.Close()
            vista = Nothing
        Catch ex As Exception
            carica_categorie_sian()
        End Try
    End Sub

    ''' <summary>
    ''' Works like the register picker. A new origin also empties the specific origins, because they
    ''' depend on the origin.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            Dim vista As New view_lista_origine_sian
            If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
                carica_origine_sian()
                Dim origine As New tabella_origine_sian
                origine.id_origine = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                origine = New manager_tabella_origine_sian(stringa_di_connesione).dettagli_record(origine)
                If Not IsNothing(origine) Then
                    info_articoli.fk_origine_sian = origine.id_origine
                    cmborsian.Text = origine.descrizione_origine
                    dtgriorspsian.Rows.Clear()
                End If
            End If
            vista.Close()
            vista = Nothing
        Catch ex As Exception
            carica_origine_sian()
        End Try
    End Sub

    ''' <summary>
    ''' Works like the register picker, but for the cultivar.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim vista As New view_lista_cultivar
            If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
                carica_cultivar()
                Dim cultivar As New tabella_cultivar
                cultivar.id_cultivar = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                cultivar = New manager_tabella_cultivar(stringa_di_connesione).dettagli_record(cultivar)
                If Not IsNothing(cultivar) Then
                    info_articoli.fk_cultivar = cultivar.id_cultivar
                    cmbcultivar.Text = cultivar.descrizione_cultivar
                End If
            End If
            vista.Close()
            vista = Nothing
        Catch ex As Exception
            carica_cultivar()
        End Try
    End Sub

    ''' <summary>
    ''' Adds a specific origin, when the origin chosen allows them.
    ''' </summary>
    Private Sub btnorspec_Click(sender As Object, e As EventArgs) Handles btnorspec.Click
        Try
            Dim origine As New tabella_origine_sian
            origine.id_origine = info_articoli.fk_origine_sian
            origine = New manager_tabella_origine_sian(stringa_di_connesione).dettagli_record(origine)
            ' Nothing happens when no origin is set (fk 0), when the origin cannot be read, or
            ' when it does not accept specific origins. Exceptions in this handler are ignored
            ' without a message.
            If IsNothing(origine) OrElse origine.carica_origine_specifica = False Then Exit Sub
            Dim lista As New view_lista_origine_specifica_sian
            If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Column 0 (id) and column 1 (description) of the chosen row are copied into the
                ' same columns here, and btnsalva_Click later joins them into the stored string.
                dtgriorspsian.Rows.Add(lista.dtgriorspsian.Item(0, lista.dtgriorspsian.CurrentCell.RowIndex).Value, lista.dtgriorspsian.Item(1, lista.dtgriorspsian.CurrentCell.RowIndex).Value)
            End If
            lista.Close()
            lista = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only when the user picks an item, not when code sets Text.
    ''' The item's late-bound value property supplies the id, so loading a product changes only the
    ''' text and leaves the foreign keys alone.
    ''' </summary>
    Private Sub cmbaliquota_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbaliquota.SelectionChangeCommitted
        info_articoli.fk_idiva = cmbaliquota.SelectedItem.value
    End Sub

    Private Sub cmbcatsian_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbcatsian.SelectionChangeCommitted
        info_articoli.fk_categoria_sian = cmbcatsian.SelectedItem.value
    End Sub

    Private Sub cmbcultivar_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbcultivar.SelectionChangeCommitted
        info_articoli.fk_cultivar = cmbcultivar.SelectedItem.value
    End Sub

    Private Sub cmborsian_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmborsian.SelectionChangeCommitted
        info_articoli.fk_origine_sian = cmborsian.SelectedItem.value
        ' Specific origins belong to the origin, so they go with it.
        dtgriorspsian.Rows.Clear()
    End Sub

    Private Sub cmbregistro_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbregistro.SelectionChangeCommitted
        info_articoli.fkregistro = cmbregistro.SelectedItem.value
    End Sub

    Private Sub cnbum_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cnbum.SelectionChangeCommitted
        info_articoli.fk_idum = cnbum.SelectedItem.value
    End Sub

#End Region

#Region "prezzi"

    Private Sub txtpzacq_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpzacq.KeyPress
        ' A typed point becomes a comma, so the numeric keypad's decimal key gives the comma
        ' separator.
        If e.KeyChar = "." Then e.KeyChar = ","c
    End Sub

    Private Sub txtpzacq_LostFocus(sender As Object, e As EventArgs) Handles txtpzacq.LostFocus
        formatta_prezzo(txtpzacq)
    End Sub

    Private Sub txtpzvendnet_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpzvendnet.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","c
    End Sub

    Private Sub txtpzvendnet_LostFocus(sender As Object, e As EventArgs) Handles txtpzvendnet.LostFocus
        formatta_prezzo(txtpzvendnet)
    End Sub

    ''' <summary>
    ''' Shows a typed price with the company's decimals, as the price grid does.
    ''' </summary>
    Private Sub formatta_prezzo(ByVal campo As TextBox)
        ' Non-numeric text is left exactly as typed.
        If Not IsNumeric(campo.Text) Then Exit Sub
        Dim az As New tabella_azienda
        ' Like suggerisci_codice, this reads the company settings from record 1, once on every
        ' focus loss.
        az.id_azienda = 1
        az = New manager_tabella_azienda(stringa_di_connesione).dettagli_record(az)
        ' With decimali 2 the format is "N2", so 1234.5 shows with two decimals and a group
        ' separator (for example "1.234,50" under Italian culture). If the company record cannot
        ' be read, the text is left unchanged.
        If Not IsNothing(az) Then campo.Text = CDbl(campo.Text).ToString("N" & az.decimali)
    End Sub

#End Region

End Class
