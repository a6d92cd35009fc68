' Prepares the product form: on Load it sets the user's font size, formats the price column with
' the company's decimal count, fills the lookup combo boxes and builds nine price-list rows in
' dtgrid. Most loaders follow one pattern: clear the combo, add a blank first item, then add one
' anonymous item per record that carries a display field and a value id. On a null list or an
' exception, the combo is left empty and, for most of them, the matching key in info_articoli is
' reset to 0. Selection handlers and the dialog buttons keep the info_articoli keys in step with
' what the combos show. btnnuovo resets the form for a new product through the flags nuovo and
' eseguiop.
Imports ixtelio
Partial Public Class view_prodotti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any character key that reaches the form sets tastiera to True, and nothing in this handler
    ''' resets it.
    ''' </summary>
    Private Sub view_prodotti_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        'codice aggiunto per poter disabilitare il listener sulla textbox iva quando premo una qualsiasi chiave 
        Me.tastiera = True
    End Sub

    ''' <summary>
    ''' Order matters here: carica_registro fills cmbregistro before carica_registro_predefinito
    ''' writes its text and fkregistro. carica_9listini must run after the company decimals are
    ''' applied so the price column already has its format.
    ''' </summary>
    Private Sub view_prodotti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'carico i valori sul font personalizzato dell'utente
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)

        ' The decimal setting is read from the company record with id 1, which is fetched through
        ' the manager's detail lookup.
        Dim az As New tabella_azienda
        Dim gester As New manager_tabella_azienda(stringa_di_connesione)
        az.id_azienda = 1
        az = gester.dettagli_record(az)
        'visualizzo le colonne con il n. di decimali scelto 
        'dall'utente
        dtgrid.Columns(3).DefaultCellStyle.Format = "N" & az.decimali
        az = Nothing
        gester = Nothing

        carica_categorie()
        ' Passing 0 asks for subcategories whose category key is 0, which is the state before any
        ' category is chosen. It also resets fk_idsottocategoria to 0.
        carica_sottocategorie(0)
        carica_um()
        carica_codici_iva()
        carica_categorie_sian()
        carica_origine_sian()
        carica_cultivar()
        carica_registro()
        suggerisci_codice()
        carica_aliquote_predefinito()
        carica_registro_predefinito()
        carica_9listini()
        'nascondo i prezzi di acquisto all'utente 
        'non amministratore
        If Not info_account.amministratore Then
            Label6.Visible = False
            txtpzacq.Visible = False
            Button6.Visible = False
            dtgrid.Enabled = False
        End If
        ' This runs for every user, after the admin check, and leaves txttiplist empty if loading
        ' fails.
        carica_listini_acquisto()
    End Sub
    ''' <summary>
    ''' Fills txttiplist with the grouped purchase-list types from the articles manager. Both
    ''' display and value are the tipo_listino text itself, not an id. No info_articoli key is
    ''' touched here, not even on error.
    ''' </summary>
    Private Sub carica_listini_acquisto()
        Try
            txttiplist.Items.Clear()
            Dim gester As New manager_tabella_articoli(stringa_di_connesione)
            Dim miei_campi As List(Of tabella_articoli)
            miei_campi = New List(Of tabella_articoli)
            ' The manager's result replaces the empty list created above, so the null check tests
            ' what the manager returned.
            miei_campi = gester.elenco_raggruppato_listino_acquisti()
            If Not IsNothing(miei_campi) Then
                'se non è nothing visualizzo
                txttiplist.DisplayMember = "tipo_listino"
                ' The blank first entry has empty text for both fields, letting the user pick no
                ' purchase list.
                txttiplist.Items.Add(New With {.tipo_listino = "", .value = ""})
                For i As Integer = 0 To miei_campi.Count - 1
                    txttiplist.Items.Add(New With {.tipo_listino = miei_campi(i).tipo_listino, _
                    .value = miei_campi(i).tipo_listino})
                Next
            Else
            End If
        Catch ex As Exception
            txttiplist.Items.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid with exactly nine empty rows, then writes each sales price list's
    ''' description into column 1 by position, so record i lands in row i. There is no Try here, so
    ''' a failing manager call propagates to the caller, such as Load or btnnuovo.
    ''' </summary>
    Private Sub carica_9listini()
        dtgrid.Rows.Clear()
        dtgrid.Rows.Add()
        dtgrid.Rows.Add()
        dtgrid.Rows.Add()
        dtgrid.Rows.Add()
        dtgrid.Rows.Add()
        dtgrid.Rows.Add()
        dtgrid.Rows.Add()
        dtgrid.Rows.Add()
        dtgrid.Rows.Add()
        'carico la descrizione dei 9 listini, prezzo 0
        Dim miei_campi As New List(Of tabella_listino_vendite)
        Dim gester As New manager_tabella_listinovendite(stringa_di_connesione)
        ' Only descriptions are written; the id, markup and price cells stay as Rows.Add left
        ' them.
        miei_campi = gester.elenco_record()
        If Not IsNothing(miei_campi) Then
            For i As Integer = 0 To miei_campi.Count - 1
                dtgrid.Item(1, i).Value = miei_campi(i).descrizione_listino.ToString
            Next
        End If
    End Sub
    ''' <summary>
    ''' Shows the default movement register and stores its id in info_articoli.fkregistro. When no
    ''' default exists, the text is blanked and the key is set to Nothing.
    ''' </summary>
    Private Sub carica_registro_predefinito()
        'carico il registro predefinito di movimento
        Dim registro As New tabella_registro_movimenti
        Dim gester_registro As New manager_tabella_registro_movimenti(stringa_di_connesione)
        registro = gester_registro.record_predefinito()
        If Not IsNothing(registro) Then
            'se non è nothing visualizzo
            cmbregistro.Text = registro.descrizione
            info_articoli.fkregistro = registro.id_registro
        Else
            cmbregistro.Text = ""
            info_articoli.fkregistro = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds dtgrid with one row per sales price list: id, description, markup and a sale price
    ''' derived from the purchase price in txtpzacq.
    ''' </summary>
    Private Sub carica_listini()
        Dim miei_listini As New List(Of tabella_listino_vendite)
        Dim gester As New manager_tabella_listinovendite(stringa_di_connesione)
        miei_listini = gester.elenco_record()
        'cancello tutte le righe
        dtgrid.Rows.Clear()
        Dim ricarico As Double
        Dim pz_acq As Double
        If Not IsNothing(miei_listini) Then
            For i As Integer = 0 To miei_listini.Count - 1
                'calcolo il ricarico 
                ricarico = (100 + miei_listini(i).ricarico) / 100

                ' IsNumeric and CDbl follow the current culture. With a markup of 25 and "8" in
                ' txtpzacq, the price is 8 × 1.25 = 10; non-numeric text gives a price of 0.
                If IsNumeric(txtpzacq.Text) Then
                    pz_acq = CDbl(txtpzacq.Text) * ricarico
                Else
                    pz_acq = 0 * ricarico
                End If

                dtgrid.Rows.Add(miei_listini(i).id_listino, _
                                miei_listini(i).descrizione_listino, _
                                miei_listini(i).ricarico, _
                                pz_acq)
                ' Assigning Nothing to a Double sets it to 0 before the next pass.
                pz_acq = Nothing
            Next
        End If
    End Sub
    ''' <summary>
    ''' Loads all movement registers into cmbregistro. The value carries id_registro, and the blank
    ''' first item carries 0. A null list or an error sets fkregistro to 0.
    ''' </summary>
    Private Sub carica_registro()
        Try
            cmbregistro.Items.Clear()
            Dim gester As New manager_tabella_registro_movimenti(stringa_di_connesione)
            Dim miei_campi As List(Of tabella_registro_movimenti)
            miei_campi = New List(Of tabella_registro_movimenti)
            miei_campi = gester.elenco_record()
            If Not IsNothing(miei_campi) Then
                'se non è nothing visualizzo
                cmbregistro.DisplayMember = "descrizione"
                ' This item uses the member name Value while the other combos use value. Both are
                ' read through late binding on SelectedItem, which VB resolves without regard to
                ' case.
                cmbregistro.Items.Add(New With {.descrizione = "", .Value = 0})
                For i As Integer = 0 To miei_campi.Count - 1
                    cmbregistro.Items.Add(New With { _
                                          .descrizione = miei_campi(i).descrizione, .Value = miei_campi(i).id_registro})
                Next
            Else
                'nessun registro
                info_articoli.fkregistro = 0
            End If
        Catch ex As Exception
            'oppure nessuna categoria
            cmbregistro.Items.Clear()
            info_articoli.fkregistro = 0
        End Try
    End Sub
    ''' <summary>
    ''' Loads all product categories into cmbcategoria, keyed by id_categoria. A null list or an
    ''' error sets fk_idcategoria to 0.
    ''' </summary>
    Private Sub carica_categorie()
        Try
            cmbcategoria.Items.Clear()
            Dim gester As New manager_tabella_categorie(stringa_di_connesione)
            Dim miei_campi As List(Of tabella_categorie)
            miei_campi = New List(Of tabella_categorie)
            miei_campi = gester.elenco_record()
            If Not IsNothing(miei_campi) Then
                'se non è nothing visualizzo
                cmbcategoria.DisplayMember = "descrizione_categoria"
                ' Choosing the blank item makes cmbcategoria_SelectionChangeCommitted store 0 as
                ' the category and reload subcategories for category 0.
                cmbcategoria.Items.Add(New With {.descrizione_categoria = "", .value = 0})
                For i As Integer = 0 To miei_campi.Count - 1
                    cmbcategoria.Items.Add(New With { _
                                          .descrizione_categoria = miei_campi(i).descrizione_categoria, .value = miei_campi(i).id_categoria})
                Next
            Else
                'nessuna categoria
                info_articoli.fk_idcategoria = 0
            End If
        Catch ex As Exception
            'oppure nessuna categoria
            cmbcategoria.Items.Clear()
            info_articoli.fk_idcategoria = 0
        End Try
    End Sub
    ''' <summary>
    ''' Reloads cmbsottocategoria for one category. The text and fk_idsottocategoria are cleared
    ''' first, so any change of category always drops the previous subcategory, even when the load
    ''' fails.
    ''' </summary>
    Private Sub carica_sottocategorie(ByVal id_cat As Integer)
        Try
            cmbsottocategoria.Items.Clear()
            cmbsottocategoria.Text = ""
            info_articoli.fk_idsottocategoria = 0
            Dim gester As New manager_tabella_sottocategoria(stringa_di_connesione)
            Dim miei_campi As List(Of tabella_sottocategoria)
            miei_campi = New List(Of tabella_sottocategoria)
            Dim cat As New tabella_sottocategoria
            ' The manager filters by the fk_idcategoria set on this template record.
            cat.fk_idcategoria = id_cat
            miei_campi = gester.elenco_record(cat)
            If Not IsNothing(miei_campi) Then
                'se non è nothing visualizzo
                cmbsottocategoria.DisplayMember = "descrizione_sottocategoria"
                cmbsottocategoria.Items.Add(New With {.descrizione_sottocategoria = "", .value = 0})
                For i As Integer = 0 To miei_campi.Count - 1
                    cmbsottocategoria.Items.Add(New With { _
                                          .descrizione_sottocategoria = miei_campi(i).descrizione_sottocategoria, .value = miei_campi(i).id_sottocategoria})
                Next
            Else
                'nessuna categoria
                info_articoli.fk_idsottocategoria = 0
            End If
        Catch ex As Exception
            'nessuna categoria
            cmbsottocategoria.Items.Clear()
            info_articoli.fk_idsottocategoria = 0
        End Try
    End Sub
    ''' <summary>
    ''' Loads units of measure into cnbum, keyed by id_um. A null list or an error sets fk_idum to
    ''' 0.
    ''' </summary>
    Private Sub carica_um()
        Try
            cnbum.Items.Clear()
            Dim gester As New manager_tabella_unita_misura(stringa_di_connesione)
            Dim miei_campi As List(Of tabella_unita_misura)
            miei_campi = New List(Of tabella_unita_misura)
            miei_campi = gester.elenco_record()
            If Not IsNothing(miei_campi) Then
                'se non è nothing visualizzo
                cnbum.DisplayMember = "descrizione_um"
                cnbum.Items.Add(New With {.descrizione_um = "", .value = 0})
                For i As Integer = 0 To miei_campi.Count - 1
                    cnbum.Items.Add(New With {.descrizione_um = miei_campi(i).descrizione_um, .value = miei_campi(i).id_um})
                Next
            Else
                'nessuna categoria
                info_articoli.fk_idum = 0
            End If
        Catch ex As Exception
            'oppure nessuna categoria
            cnbum.Items.Clear()
            info_articoli.fk_idum = 0
        End Try
    End Sub
    ''' <summary>
    ''' Loads VAT rates into cmbaliquota, keyed by id_iva. A null list or an error sets fk_idiva to
    ''' 0.
    ''' </summary>
    Private Sub carica_codici_iva()
        Try
            cmbaliquota.Items.Clear()
            Dim gester As New manager_tabella_aliquoteiva(stringa_di_connesione)
            Dim miei_campi As List(Of tabella_aliquote_iva)
            miei_campi = New List(Of tabella_aliquote_iva)
            miei_campi = gester.elenco_record()
            If Not IsNothing(miei_campi) Then
                'se non è nothing visualizzo
                cmbaliquota.DisplayMember = "codice_iva"
                cmbaliquota.Items.Add(New With {.codice_iva = "", .value = 0})
                For i As Integer = 0 To miei_campi.Count - 1
                    ' The shown text joins code and description with " - ", so a code "A" with
                    ' description "B" appears as "A - B".
                    cmbaliquota.Items.Add(New With { _
                                          .codice_iva = miei_campi(i).codice_iva & " - " & miei_campi(i).descrizione_iva, .value = miei_campi(i).id_iva})
                Next
            Else
                'nessuna iva
                info_articoli.fk_idiva = 0
            End If
        Catch ex As Exception
            'oppure nessuna iva
            cmbaliquota.Items.Clear()
            info_articoli.fk_idiva = 0
        End Try
    End Sub
    ''' <summary>
    ''' Loads categories into cmbcatsian. Unlike the other loaders, an empty result or an error only
    ''' clears the combo and sets no info_articoli key.
    ''' </summary>
    Private Sub carica_categorie_sian()
        Try
            cmbcatsian.Items.Clear()
            Dim gester As New manager_tabella_categoria_sian(stringa_di_connesione)
            Dim miei_campi As List(Of tabella_categorie_sian)
            miei_campi = New List(Of tabella_categorie_sian)
            miei_campi = gester.elenco_record()
            If Not IsNothing(miei_campi) Then
                'se non è nothing visualizzo
                cmbcatsian.DisplayMember = "descrizione_categoria"
                cmbcatsian.Items.Add(New With {.descrizione_categoria = "", .value = 0})
                For i As Integer = 0 To miei_campi.Count - 1
                    cmbcatsian.Items.Add(New With { _
                                          .descrizione_categoria = miei_campi(i).descrizione_categoria, .value = miei_campi(i).id_categoria})
                Next
            Else
                'nessuna categoria
            End If
        Catch ex As Exception
            'oppure nessuna categoria
            cmbcatsian.Items.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Loads origins into cmborsian, keyed by id_origine. Like the category loader above, a failure
    ''' only clears the combo and sets no key.
    ''' </summary>
    Private Sub carica_origine_sian()
        Try
            cmborsian.Items.Clear()
            Dim gester As New manager_tabella_origine_sian(stringa_di_connesione)
            Dim miei_campi As List(Of tabella_origine_sian)
            miei_campi = New List(Of tabella_origine_sian)
            miei_campi = gester.elenco_record()
            If Not IsNothing(miei_campi) Then
                'se non è nothing visualizzo
                cmborsian.DisplayMember = "descrizione_origine"
                cmborsian.Items.Add(New With {.descrizione_origine = "", .value = 0})
                For i As Integer = 0 To miei_campi.Count - 1
                    cmborsian.Items.Add(New With { _
                                          .descrizione_origine = miei_campi(i).descrizione_origine, .value = miei_campi(i).id_origine})
                Next
            Else
                'nessuna origine
            End If
        Catch ex As Exception
            'oppure nessuna origine
            cmborsian.Items.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Loads cultivars into cmbcultivar, keyed by id_cultivar. A null list or an error sets
    ''' fk_cultivar to 0.
    ''' </summary>
    Private Sub carica_cultivar()
        Try
            cmbcultivar.Items.Clear()
            Dim gester As New manager_tabella_cultivar(stringa_di_connesione)
            Dim miei_campi As List(Of tabella_cultivar)
            miei_campi = New List(Of tabella_cultivar)
            miei_campi = gester.elenco_record()
            If Not IsNothing(miei_campi) Then
                'se non è nothing visualizzo
                cmbcultivar.DisplayMember = "descrizione_cultivar"
                cmbcultivar.Items.Add(New With {.descrizione_cultivar = "", .value = 0})
                For i As Integer = 0 To miei_campi.Count - 1
                    cmbcultivar.Items.Add(New With { _
                                          .descrizione_cultivar = miei_campi(i).descrizione_cultivar, .value = miei_campi(i).id_cultivar})
                Next
            Else
                'nessuna cultivar
                info_articoli.fk_cultivar = 0
            End If
        Catch ex As Exception
            'oppure nessuna cultivar
            cmbcultivar.Items.Clear()
            info_articoli.fk_cultivar = 0
        End Try
    End Sub

    ''' <summary>
    ''' Opens the category list dialog. On OK it takes the id from column 0 of the dialog's current
    ''' row and, if it is above 0, reloads the categories so new entries appear. It then fetches
    ''' that category, selects it by text, stores its key and reloads its subcategories. Any
    ''' exception, such as no current cell, only reloads the categories.
    ''' </summary>
    Private Sub btnaggcat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaggcat.Click
        Try
            Dim vista As New view_lista_categorie
            If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim categoria As New tabella_categorie
                Dim gester As New manager_tabella_categorie(stringa_di_connesione)
                ' The cell value is an Object, so the comparison with 0 is resolved at run time.
                If vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value > 0 Then
                    carica_categorie()
                    categoria.id_categoria = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                    categoria = gester.dettagli_record(categoria)
                    info_articoli.fk_idcategoria = categoria.id_categoria
                    cmbcategoria.Text = categoria.descrizione_categoria
                    categoria = Nothing
                    gester = Nothing
                    ' The subcategories are reloaded after the key is set, so the list matches the
                    ' chosen category and fk_idsottocategoria goes back to 0.
                    carica_sottocategorie(info_articoli.fk_idcategoria)
                End If
                vista.Close()
                vista = Nothing
            End If
        Catch ex As Exception
            carica_categorie()
        End Try
    End Sub

    ''' <summary>
    ''' Picks a subcategory through a dialog limited to the current category. The handler returns
    ''' early while no category is set, that is, while fk_idcategoria is 0.
    ''' </summary>
    Private Sub btnaddsottocat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaddsottocat.Click
        Try
            If info_articoli.fk_idcategoria = 0 Then
                Return
            End If
            Dim vista As New view_lista_sottocategorie(info_articoli.fk_idcategoria)
            If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim sottocategoria As New tabella_sottocategoria
                Dim gester As New manager_tabella_sottocategoria(stringa_di_connesione)
                If vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value > 0 Then
                    ' Reloading first clears fk_idsottocategoria, which is then set to the chosen
                    ' record's id below.
                    carica_sottocategorie(info_articoli.fk_idcategoria)
                    sottocategoria.id_sottocategoria = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                    sottocategoria = gester.dettagli_record(sottocategoria)
                    info_articoli.fk_idsottocategoria = sottocategoria.id_sottocategoria
                    cmbsottocategoria.Text = sottocategoria.descrizione_sottocategoria
                    sottocategoria = Nothing
                    gester = Nothing
                    vista.Close()
                    vista = Nothing
                End If
            End If

        Catch ex As Exception
            carica_sottocategorie(info_articoli.fk_idcategoria)
        End Try
    End Sub

    ''' <summary>
    ''' SelectedItem is one of the anonymous items added by carica_categorie, and its value is read
    ''' through late binding. The blank item yields 0.
    ''' </summary>
    Private Sub cmbcategoria_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcategoria.SelectionChangeCommitted
        info_articoli.fk_idcategoria = cmbcategoria.SelectedItem.value
        carica_sottocategorie(info_articoli.fk_idcategoria)
    End Sub

    Private Sub cmbsottocategoria_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsottocategoria.SelectionChangeCommitted
        info_articoli.fk_idsottocategoria = cmbsottocategoria.SelectedItem.value
    End Sub

    ''' <summary>
    ''' After the units dialog returns OK, the list is reloaded and the current unit is cleared, so
    ''' the user must choose a unit again.
    ''' </summary>
    Private Sub btnaddum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaddum.Click
        Try
            Dim vista As New view_lista_um
            If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
                carica_um()
                info_articoli.fk_idum = 0
                cnbum.Text = ""
                vista.Close()
                vista = Nothing
            End If
        Catch ex As Exception
            carica_um()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the units button, but for VAT rates. The dialog is closed whatever the result,
    ''' and any exception is ignored.
    ''' </summary>
    Private Sub btnaddiva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaddiva.Click
        Try
            Dim vista As New view_aliquote_iva
            If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
                carica_codici_iva()
                info_articoli.fk_idiva = 0
                cmbaliquota.Text = ""
            End If
            vista.Close()
            vista = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes the supplier link by clearing both the key and the shown name.
    ''' </summary>
    Private Sub btnagganag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnagganag.Click
        info_articoli.fk_idanagrafica = 0
        cmbfornitore.Text = ""
    End Sub

    ''' <summary>
    ''' Lets the user pick a supplier from the registry dialog. The id comes from column 0 of the
    ''' dialog's current row, and the fetched record supplies both the shown name and
    ''' fk_idanagrafica. Exceptions are ignored, leaving the previous supplier.
    ''' </summary>
    Private Sub btncercaanag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncercaanag.Click
        Try
            Dim vista As New view_lista_anagrafica
            If vista.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim anag As New tabella_anagrafica
                Dim gester As New manager_tabella_anagrafica(stringa_di_connesione)
                anag.id_anagrafica = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                anag = gester.dettagli_record(anag)
                cmbfornitore.Text = anag.denominazione
                info_articoli.fk_idanagrafica = anag.id_anagrafica
            End If
            vista.Close()
            vista = Nothing
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Puts the form into new-product mode: the register controls are enabled, the nine empty price
    ''' rows are rebuilt and nuovo is set to True. The default register is applied after
    ''' azzera_campi and azzera_variabile, so its values are the last ones this handler writes to
    ''' cmbregistro and fkregistro.
    ''' </summary>
    Private Sub btnnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuovo.Click
        btnreg.Enabled = True
        cmbregistro.Enabled = True
        azzera_campi()
        azzera_variabile()
        carica_9listini()
        Me.nuovo = True
        carica_registro_predefinito()
        Me.eseguiop = False
    End Sub
End Class
