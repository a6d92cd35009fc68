' Shows daily stock balances per article for one warehouse and date range, filtered by register,
' SIAN category, origin, specific origins, cultivar, vintage and processing flags. On load each
' combo box is filled from its manager's elenco_record with a blank first entry of value 0, and
' the company record supplies the quantity decimal count. Selection handlers copy the chosen
' item's Value into the form-level filter objects, so a choice stays in force until changed.
' btnfiltra_Click then adds the checkboxes, vintage and specific-origin rows to info, runs the
' daily balance query, adds article details to each grid row and writes a running total.
Imports ixtelio

Public Class view_giacenze_giornaliere
    Dim info_mag As New tabella_magazzini
    ''' <summary>
    ''' Filter record passed to the balance query; its foreign keys are set by the combo handlers
    ''' and its flags, vintage and warehouse by btnfiltra_Click, so it carries every earlier
    ''' selection.
    ''' </summary>
    Dim info As New tabella_movimenti_magazzino
    ''' <summary>
    ''' Holds the selected register's details; its um is the unit shown in the total label, and it
    ''' is blanked when the empty entry is chosen.
    ''' </summary>
    Dim info_registro As New tabella_registro_movimenti
    ''' <summary>
    ''' Between handlers this carries the selected origin id, read by btnorspec_Click, and the
    ''' joined specific-origin text built in btnfiltra_Click.
    ''' </summary>
    Dim info_articoli As New tabella_articoli
    ''' <summary>
    ''' Receives the last query result at the end of btnfiltra_Click, including rows left out of the
    ''' grid.
    ''' </summary>
    Dim lststampa As New List(Of tabella_movimenti_magazzino)
    ''' <summary>
    ''' Quantity decimal count from the company record, used to format the total.
    ''' </summary>
    Private decusati As Integer
    ''' <summary>
    ''' Refills cmbregistro with anonymous items exposing descrizione and Value; on a null list or
    ''' any exception the register filter is reset to 0.
    ''' </summary>
    Private Sub carica_registro()
        Try
            cmbregistro.Items.Clear()
            Dim man As New manager_tabella_registro_movimenti(stringa_di_connesione)
            Dim list As List(Of tabella_registro_movimenti)
            list = New List(Of tabella_registro_movimenti)
            list = man.elenco_record
            If Not IsNothing(list) Then
                cmbregistro.DisplayMember = "descrizione"
                ' The blank first entry with Value 0 lets the user clear the register choice.
                cmbregistro.Items.Add(New With {.descrizione = "", .Value = 0})
                For i = 0 To list.Count - 1
                    cmbregistro.Items.Add(New With {.descrizione = list(i).descrizione, .Value = list(i).id_registro})
                Next

            Else
                info.fk_registro = 0
            End If
        Catch ex As Exception
            cmbregistro.Items.Clear()
            info.fk_registro = 0
        End Try
    End Sub
    ''' <summary>
    ''' Same filling pattern for warehouses; on failure the combo is emptied but info_mag keeps its
    ''' id.
    ''' </summary>
    Private Sub carica_magazzini()
        Try
            cmbmagazzino.Items.Clear()
            Dim man As New manager_tabella_magazzini(stringa_di_connesione)
            Dim list As List(Of tabella_magazzini)
            list = New List(Of tabella_magazzini)
            list = man.elenco_record
            If Not IsNothing(list) Then
                cmbmagazzino.DisplayMember = "denominazione"
                cmbmagazzino.Items.Add(New With {.denominazione = "", .Value = 0})
                For i = 0 To list.Count - 1
                    cmbmagazzino.Items.Add(New With {.denominazione = list(i).denominazione, .Value = list(i).id_magazzino})
                Next

            Else

            End If
        Catch ex As Exception
            cmbmagazzino.Items.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Sets the combo Text directly instead of selecting an item, so the warehouse id comes from
    ''' the default record; with no default the id is 0 and the text empty.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()
        ' This local hides the form-level info field inside this method.
        Dim info As New tabella_magazzini
        Dim man As New manager_tabella_magazzini(stringa_di_connesione)
        info = man.record_predefinito
        If Not IsNothing(info) Then
            cmbmagazzino.Text = info.denominazione
            info_mag.id_magazzino = info.id_magazzino
        Else
            info_mag.id_magazzino = 0
            cmbmagazzino.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Warehouses are loaded before the default is applied; the other lists follow, then the
    ''' company record with id 1 sets the quantity format.
    ''' </summary>
    Private Sub view_giacenze_giornaliere_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        carica_magazzini()
        carica_magazzino_predefinito()
        carica_registro()
        carica_categorie_sian()
        carica_origine_sian()
        carica_cultivar()
        Dim info_azienda As New tabella_azienda
        info_azienda.id_azienda = 1
        Dim man_az As New manager_tabella_azienda(stringa_di_connesione)
        info_azienda = man_az.dettagli_record(info_azienda)

        ' The format string is built as "N" plus the company's decimal count, so a setting of 2
        ' gives "N2". It is applied to column index 6 of dtgrid.
        dtgrid.Columns(6).DefaultCellStyle.Format = "N" & info_azienda.decimali_qta
        ' Kept so the total label uses the same decimal count as the quantity column.
        decusati = info_azienda.decimali_qta
    End Sub

    Private Sub cmbmagazzino_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbmagazzino.SelectionChangeCommitted
        ' SelectedItem is an anonymous object, so .value is resolved by late binding, which
        ' ignores case and reaches its Value property.
        info_mag.id_magazzino = cmbmagazzino.SelectedItem.value

    End Sub

    Private Sub cmbregistro_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbregistro.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Stores the register id in the filter; for a real register the full record is loaded so its
    ''' unit can label the total.
    ''' </summary>
    Private Sub cmbregistro_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbregistro.SelectionChangeCommitted
        info.fk_registro = cmbregistro.SelectedItem.value
        If cmbregistro.SelectedItem.value > 0 Then
            info_registro.id_registro = cmbregistro.SelectedItem.value
            Dim man_reg As New manager_tabella_registro_movimenti(stringa_di_connesione)
            info_registro = man_reg.dettagli_record(info_registro)
            If IsNothing(info_registro) Then

            End If
        Else
            info_registro.um = ""
        End If
    End Sub
    ''' <summary>
    ''' Fills cmborsian from the SIAN origin list with a blank entry of value 0; on failure the
    ''' combo is emptied.
    ''' </summary>
    Private Sub carica_origine_sian()
        Try
            cmborsian.Items.Clear()
            Dim man As New manager_tabella_origine_sian(stringa_di_connesione)
            Dim list As List(Of tabella_origine_sian)
            list = New List(Of tabella_origine_sian)
            list = man.elenco_record
            If Not IsNothing(list) Then
                cmborsian.DisplayMember = "descrizione_origine"
                cmborsian.Items.Add(New With {.descrizione_origine = "", .value = 0})
                For i = 0 To list.Count - 1
                    cmborsian.Items.Add(New With {.descrizione_origine = list(i).descrizione_origine, .value = list(i).id_origine})
                Next

            Else

            End If
        Catch ex As Exception

            cmborsian.Items.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' Fills cmbcultivar the same way from the cultivar list.
    ''' </summary>
    Private Sub carica_cultivar()
        Try
            cmbcultivar.Items.Clear()
            Dim man As New manager_tabella_cultivar(stringa_di_connesione)
            Dim list As List(Of tabella_cultivar)
            list = New List(Of tabella_cultivar)
            list = man.elenco_record
            If Not IsNothing(list) Then
                cmbcultivar.DisplayMember = "descrizione_cultivar"
                cmbcultivar.Items.Add(New With {.descrizione_cultivar = "", .value = 0})
                For i = 0 To list.Count - 1
                    cmbcultivar.Items.Add(New With {.descrizione_cultivar = list(i).descrizione_cultivar, .value = list(i).id_cultivar})
                Next

            Else

            End If
        Catch ex As Exception

            cmbcultivar.Items.Clear()
        End Try
    End Sub
    ''' <summary>
    ''' Opens the specific-origin picker only when the currently selected origin exists and has
    ''' carica_origine_specifica set; otherwise it returns without a message. On OK the picker's
    ''' current row, columns 0 and 1, is added to dtgriorspsian.
    ''' </summary>
    Private Sub btnorspec_Click(sender As Object, e As EventArgs) Handles btnorspec.Click
        Try
            ' Local record that hides the form-level info field in this method.
            Dim info As New tabella_origine_sian
            info.id_origine = info_articoli.fk_origine_sian
            Dim man As New manager_tabella_origine_sian(stringa_di_connesione)
            info = man.dettagli_record(info)

            If Not IsNothing(info) Then
                If info.carica_origine_specifica = False Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
            Dim frm As New view_lista_origine_specifica_sian
            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                dtgriorspsian.Rows.Add(frm.dtgriorspsian.Item(0, frm.dtgriorspsian.CurrentCell.RowIndex).Value, frm.dtgriorspsian.Item(1, frm.dtgriorspsian.CurrentCell.RowIndex).Value)
            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbcatsian_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcatsian.SelectedIndexChanged

    End Sub

    Private Sub cmbcatsian_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbcatsian.SelectionChangeCommitted
        info.fk_categoria_sian = cmbcatsian.SelectedItem.value
    End Sub

    ''' <summary>
    ''' The origin id goes both to the filter and to info_articoli for btnorspec_Click, and the
    ''' picked specific origins are cleared so rows chosen under another origin are not sent.
    ''' </summary>
    Private Sub cmborsian_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmborsian.SelectionChangeCommitted
        info.fk_origine_sian = cmborsian.SelectedItem.value
        info_articoli.fk_origine_sian = cmborsian.SelectedItem.Value
        dtgriorspsian.Rows.Clear()
    End Sub

    Private Sub cmbcultivar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcultivar.SelectedIndexChanged

    End Sub

    Private Sub cmbcultivar_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbcultivar.SelectionChangeCommitted
        info.fk_cultivar = cmbcultivar.SelectedItem.value
    End Sub

    Private Sub cmborsian_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmborsian.SelectedIndexChanged

    End Sub

    Private Sub btnfiltra_Click(sender As Object, e As EventArgs) Handles btnfiltra.Click

        ' DoEvents lets the wait cursor paint before the blocking query and lookups.
        Me.Cursor = Cursors.WaitCursor
        My.Application.DoEvents()
        dtgrid.Rows.Clear()


        ' Rebuilds the specific-origin text from scratch: each row becomes "col0-col1" and rows
        ' are joined by ";", so rows (A,1) and (B,2) give "A-1;B-2".
        info_articoli.descrizione_origine_specifica_sian = ""
        If dtgriorspsian.Rows.Count > 0 Then
            For i = 0 To dtgriorspsian.Rows.Count - 1
                Dim campo As String = ""
                campo = dtgriorspsian.Item(0, i).Value & "-" & dtgriorspsian.Item(1, i).Value
                If i > 0 Then
                    info_articoli.descrizione_origine_specifica_sian = info_articoli.descrizione_origine_specifica_sian & ";"

                End If
                info_articoli.descrizione_origine_specifica_sian = info_articoli.descrizione_origine_specifica_sian & campo
                campo = ""
            Next

        End If


        ' Flags are reread on every filter; unchecked or disabled boxes send False.
        info.lavorazione = chklavorazione.Checked
        info.estratto_freddo = chkef.Checked
        info.prima_spremitura = chkprimasprem.Checked
        info.biologico = chkbio.Checked
        info.descrizione_origine_specifica_sian = info_articoli.descrizione_origine_specifica_sian
        info.conto_terzi = chkct.Checked
        info.in_conversione = chkincv.Checked

        info.annata = txtannata.Text
        Dim list As New List(Of tabella_movimenti_magazzino)
        Dim man As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        ' The warehouse id comes from info_mag, set by the default on load or by the combo
        ' handler.
        info.fk_magazzino = info_mag.id_magazzino


        Dim giorno_dal, giorno_al As Date

        giorno_dal = txtdal.Value.Date
        ' Extends the end date to the last second of that day, so an end date of 5 March becomes 5
        ' March 23:59:59 and the whole day is included.
        giorno_al = txtal.Value.Date.AddDays(1).AddSeconds(-1)
        list = man.giacenza_articoli_per_giorno_per_magazzino(giorno_dal, giorno_al, info)
        Dim t As Double
        If Not IsNothing(list) Then
            Dim man_articoli As New manager_tabella_articoli(stringa_di_connesione)
            ' Each balance row is matched to its article record; rows whose article is not found
            ' are left out of both the grid and the total.
            For i = 0 To list.Count - 1
                Dim info_prodotto As New tabella_articoli
                info_prodotto.id_prodotto = list(i).fk_articolo
                info_prodotto = man_articoli.dettagli_record(info_prodotto)
                If Not IsNothing(info_prodotto) Then
                    ' Column 6 holds the balance formatted on load; the remaining columns take the
                    ' article's SIAN attributes, two zeros, and the article id last.
                    dtgrid.Rows.Add(0, list(i).data_operazione, "", list(i).descrizione_articolo, list(i).descrizione_cultivar, list(i).annata, list(i).giacenza, info_prodotto.fk_categoria_sian, info_prodotto.fk_origine_sian, info_prodotto.descrizione_origine_specifica_sian, info_prodotto.fk_cultivar, info_prodotto.prima_spremitura, info_prodotto.estratto_a_freddo, info_prodotto.biologico, info_prodotto.in_conversione, info_prodotto.conto_terzi, 0, 0, list(i).fk_articolo)
                    t = t + list(i).giacenza
                End If
                info_prodotto = Nothing

            Next
            man_articoli = Nothing

        End If
        ' With um "kg", decusati 2 and a total of 1234.5, an English culture shows "Totale kg
        ' 1,234.50".
        lbltot.Text = "Totale " & info_registro.um & " " & t.ToString("N" & decusati)

        ' If the query returned Nothing, lststampa becomes Nothing too.
        lststampa = list
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Fills cmbcatsian from the SIAN category list with a blank entry of value 0; on failure the
    ''' combo is emptied.
    ''' </summary>
    Private Sub carica_categorie_sian()
        Try
            cmbcatsian.Items.Clear()
            Dim man As New manager_tabella_categoria_sian(stringa_di_connesione)
            Dim list As List(Of tabella_categorie_sian)
            list = New List(Of tabella_categorie_sian)
            list = man.elenco_record
            If Not IsNothing(list) Then
                cmbcatsian.DisplayMember = "descrizione_categoria"
                cmbcatsian.Items.Add(New With {.descrizione_categoria = "", .value = 0})
                For i = 0 To list.Count - 1
                    cmbcatsian.Items.Add(New With {.descrizione_categoria = list(i).descrizione_categoria, .value = list(i).id_categoria})
                Next

            Else

            End If
        Catch ex As Exception

            cmbcatsian.Items.Clear()
        End Try

    End Sub

    ''' <summary>
    ''' The five processing flags are usable only with lavorazione checked; unchecking also clears
    ''' them, so btnfiltra_Click sends them as False.
    ''' </summary>
    Private Sub chklavorazione_CheckedChanged(sender As Object, e As EventArgs) Handles chklavorazione.CheckedChanged
        If chklavorazione.Checked = True Then
            chkef.Enabled = True
            chkprimasprem.Enabled = True
            chkbio.Enabled = True
            chkct.Enabled = True
            chkincv.Enabled = True
        Else
            chkef.Enabled = False
            chkprimasprem.Enabled = False
            chkbio.Enabled = False
            chkct.Enabled = False
            chkincv.Enabled = False
            chkef.Checked = False
            chkprimasprem.Checked = False
            chkbio.Checked = False
            chkct.Checked = False
            chkincv.Checked = False
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

    End Sub

    ''' <summary>
    ''' Vintage picker: the id is read from column 0 of the picker's current row, its record loaded,
    ''' and the description placed in txtannata, which btnfiltra_Click copies into the filter.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim frm As New view_lista_annate
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim info As New tabella_annata
                Dim man As New manager_tabella_annata(stringa_di_connesione)

                info.id_annata = frm.dtgrid.Item(0, frm.dtgrid.CurrentCell.RowIndex).Value
                info = man.dettagli_record(info)
                txtannata.Text = info.descrizione_annata
            End If
            frm.Close()
            frm = Nothing
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' An empty text sends an empty vintage on the next filter.
    ''' </summary>
    Private Sub btnannullanncar_Click(sender As Object, e As EventArgs) Handles btnannullanncar.Click
        txtannata.Text = ""
    End Sub

    ''' <summary>
    ''' Period picker whose chosen dates are copied as text into the two date pickers; exceptions
    ''' are swallowed.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Try
            Dim frm As New view_periodo
            ' The position is derived from the grid width and the start-date picker, so a grid 800
            ' wide and a picker Top of 20 give (800, 170).
            frm.Location = New Point((dtgrid.Width), txtdal.Top + 150)
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtdal.Text = frm.txtdal.Text
                txtal.Text = frm.txtal.Text
            End If
            frm.Dispose()
            frm = Nothing

        Catch ex As Exception

        End Try
    End Sub
End Class
