' Form that totals stock loads and unloads for a chosen period, either by article or by packaging.
' The field infcerca holds the filter state: the pick buttons, clear buttons and combo handlers
' write to it, and btnfiltra_Click reads it. The Load handler must run first because it fills the
' combos, sets the default warehouse and loads the company record whose decimal settings format
' every quantity. Each filter run stores its list and period text so that the print button
' reproduces that run.
Imports ixtelio
Public Class view_lista_riepilogo_magazzino
    ''' <summary>
    ''' Shared filter criteria; zero in a foreign-key field means that criterion is not set.
    ''' </summary>
    Dim infcerca As New tabella_movimenti_magazzino
    ''' <summary>
    ''' Company record loaded in Load; its decimali_qta gives the number of decimals for quantity
    ''' formats and totals.
    ''' </summary>
    Dim infaz As New tabella_azienda
    Dim mngaz As New manager_tabella_azienda(stringa_di_connesione)
    ''' <summary>
    ''' Result of the last filter run and its period text, kept for printing.
    ''' </summary>
    Dim lslstampa As New List(Of tabella_movimenti_magazzino)
    Dim periodo_lslstampa As String = ""
    Private Sub carica_registro()
        Try
            cmbregistro.Items.Clear()
            Dim mng As New manager_tabella_registro_movimenti(stringa_di_connesione)
            Dim lsldato As New List(Of tabella_registro_movimenti)
            lsldato = mng.elenco_record()
            If Not IsNothing(lsldato) Then
                Dim i As Integer
                cmbregistro.DisplayMember = "descrizione"
                ' Blank first entry with Value 0 lets the user pick "no register", which
                ' cmbregistro_SelectionChangeCommitted writes to the filter as 0.
                cmbregistro.Items.Add(New With {.descrizione = "", .Value = 0})
                For i = 0 To lsldato.Count - 1
                    cmbregistro.Items.Add(New With {.descrizione = lsldato(i).descrizione, .Value = lsldato(i).id_registro})
                Next
            Else
            End If
        Catch ex As Exception
            cmbregistro.Items.Clear()
        End Try
    End Sub
    Private Sub carica_magazzini()
        Try
            cmblistamagazzini.Items.Clear()
            Dim mng As New manager_tabella_magazzini(stringa_di_connesione)
            Dim lsldato As New List(Of tabella_magazzini)
            lsldato = mng.elenco_record()
            If Not IsNothing(lsldato) Then
                Dim i As Integer
                cmblistamagazzini.DisplayMember = "denominazione"
                ' Blank entry with Value 0, so picking it clears the warehouse filter.
                cmblistamagazzini.Items.Add(New With {.denominazione = "", .Value = 0})
                For i = 0 To lsldato.Count - 1
                    cmblistamagazzini.Items.Add(New With {.denominazione = lsldato(i).denominazione, .Value = lsldato(i).id_magazzino})
                Next
            Else
                ' With no warehouse list, or on any load error, the warehouse filter falls back to
                ' 0.
                infcerca.fk_magazzino = 0
            End If
        Catch ex As Exception
            cmblistamagazzini.Items.Clear()
            infcerca.fk_magazzino = 0
        End Try
    End Sub
    ''' <summary>
    ''' Runs after carica_magazzini in Load, so the default warehouse replaces the 0 set there and
    ''' its name is shown in the combo; if no default is returned, the filter stays as it was.
    ''' </summary>
    Private Sub carica_magazzino_predefinito()
        Dim inf As New tabella_magazzini
        Dim mngmg As New manager_tabella_magazzini(stringa_di_connesione)
        inf = mngmg.record_predefinito()
        If Not IsNothing(inf) Then
            cmblistamagazzini.Text = inf.denominazione
            infcerca.fk_magazzino = inf.id_magazzino
        End If
    End Sub
    Private Sub btnfiltra_Click(sender As System.Object, e As System.EventArgs) Handles btnfiltra.Click
        dtgridettagli.Rows.Clear()
        Dim dal As Date
        Dim al As Date
        Dim lsl As New List(Of tabella_movimenti_magazzino)
        Dim mng As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        ' Each bound is built by adding a time to the control's value and parsing the result with
        ' CDate under the current culture. Despite their names, al holds the start of txtdal's day
        ' and dal holds the end of txtal's day, and they are passed in that order.
        al = CDate(txtdal.Value & " 00:00:00")
        dal = CDate(txtal.Value & " 23:59:59")
        Dim sum1 As Double
        Dim sum2 As Double
        infcerca.solo_carico = chkC.Checked
        infcerca.solo_scarico = chkscarico.Checked
        ' When chkimb is unchecked the summary is by article, otherwise by packaging. Column 1
        ' then shows the article or packaging description and column 5 the matching id.
        If chkimb.Checked = False Then
            lsl = mng.riepilogo_articoli(al, dal, infcerca)
            ' Holds the same list instance the grid is filled from, so printing uses exactly this
            ' result.
            lslstampa = lsl
        Else
            lsl = mng.riepilogo_imballi(al, dal, infcerca)
            lslstampa = lsl
        End If
        ' Period text is taken now, so later edits to the date boxes do not change the printed
        ' period.
        periodo_lslstampa = "Dal " & txtdal.Text & " al " & txtal.Text
        dtgrid.Rows.Clear()
        If Not IsNothing(lsl) Then
            Dim i As Integer
            For i = 0 To lsl.Count - 1
                If chkimb.Checked = False Then
                    dtgrid.Rows.Add(lsl(i).denominazione_anagrafica, lsl(i).descrizione_articolo, lsl(i).descrizione_cultivar, lsl(i).carico, lsl(i).scarico, lsl(i).fk_articolo, lsl(i).fk_anagrafica)
                    sum1 += lsl(i).carico
                    sum2 += lsl(i).scarico
                Else
                    dtgrid.Rows.Add(lsl(i).denominazione_anagrafica, lsl(i).descrizione_imballo, lsl(i).descrizione_cultivar, lsl(i).carico, lsl(i).scarico, lsl(i).fkimballo, lsl(i).fk_anagrafica)
                    sum1 += lsl(i).carico
                    sum2 += lsl(i).scarico
                End If
            Next
        End If
        Dim ris As Double
        ' Net balance. For example, loads of 120 and unloads of 45 give 75, each shown with
        ' decimali_qta decimals.
        ris = sum1 - sum2
        Label4.Text = "Totale carico " & sum1.ToString("N" & infaz.decimali_qta) & " Totale scarico " & sum2.ToString("N" & infaz.decimali_qta) & " = " & ris.ToString("N" & infaz.decimali_qta)
    End Sub

    Private Sub view_lista_riepilogo_magazzino_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim dtf As Date
        dtf = Date.Now
        dtf = dtf.AddMonths(1)
        ' Day 0 of a month rolls back to the last day of the month before. Adding one month first
        ' therefore yields the last day of the current month, so the default range covers the
        ' whole current month.
        dtf = DateSerial(dtf.Year, dtf.Month, 0)
        txtdal.Text = "01/" & Date.Now.Month & "/" & Date.Now.Year
        txtal.Text = dtf
        periodo_lslstampa = "Dal " & txtdal.Text & " al " & txtal.Text
        carica_registro()
        carica_magazzini()
        carica_magazzino_predefinito()
        ' Company id 1 is loaded here, after the combos. Until then decimali_qta keeps its
        ' default, so grid formats and totals depend on this step.
        infaz.id_azienda = 1
        infaz = mngaz.dettagli_record(infaz)
        dtgrid.Columns(3).DefaultCellStyle.Format = "N" & infaz.decimali_qta
        dtgrid.Columns(4).DefaultCellStyle.Format = "N" & infaz.decimali_qta
        dtgridettagli.Columns(0).DefaultCellStyle.Format = "N" & infaz.decimali_qta
        ' Column 1 of the detail grid uses the general decimals setting instead of the quantity
        ' one.
        dtgridettagli.Columns(1).DefaultCellStyle.Format = "N" & infaz.decimali
    End Sub

    Private Sub btncercasoggetto_Click(sender As System.Object, e As System.EventArgs) Handles btncercasoggetto.Click
        Try
            Dim viewlista As New view_lista_anagrafica
            Dim infanag As New tabella_anagrafica
            Dim mnganag As New manager_tabella_anagrafica(stringa_di_connesione)
            ' The selected row's first cell is read as the subject id; the id stored in the filter
            ' comes from the reloaded record.
            If viewlista.ShowDialog = DialogResult.OK AndAlso viewlista.dtgrid.CurrentCell IsNot Nothing Then
                infanag.id_anagrafica = viewlista.dtgrid.Item(0, viewlista.dtgrid.CurrentCell.RowIndex).Value
                infanag = mnganag.dettagli_record(infanag)
                infcerca.fk_anagrafica = infanag.id_anagrafica
                cmbsoggetti.Text = infanag.denominazione
                viewlista.Close()
                viewlista = Nothing
            End If
            
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim viewlista As New view_lista_imballi(False)
        If viewlista.ShowDialog = DialogResult.OK Then
            Dim mng As New manager_tabella_imballi(stringa_di_connesione)
            Dim inf As New tabella_imballi
            ' The id is read from column 0 of the current row of the packaging list.
            inf.id_imballo = viewlista.dtgrid.Item(0, viewlista.dtgrid.CurrentCell.RowIndex).Value
            inf = mng.dettagli_record(inf)
            txtimb.Text = inf.descrizione_imballo
            infcerca.fkimballo = inf.id_imballo
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Clearing the subject sets its filter key back to 0 so later runs ignore it.
        infcerca.fk_anagrafica = 0
        cmbsoggetti.Text = ""

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        infcerca.fkimballo = 0
        txtimb.Text = ""
    End Sub

    Private Sub cmblistamagazzini_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmblistamagazzini.SelectedIndexChanged

    End Sub

    Private Sub cmblistamagazzini_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cmblistamagazzini.SelectionChangeCommitted
        ' SelectedItem is an anonymous object, so Value is resolved by late binding; picking the
        ' blank entry sets 0.
        infcerca.fk_magazzino = cmblistamagazzini.SelectedItem.value
    End Sub

    Private Sub dtgrid_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellClick
    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
       
    End Sub

    ''' <summary>
    ''' Prints the list from the last Filtra with the period it was loaded with.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        stampa_riepilogo_magazzino(lslstampa, periodo_lslstampa, chkimb.Checked)

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        txtarticoli.Text = ""
        infcerca.fk_articolo = 0
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Try
            Dim viewlista As New view_lista_prodotti_sian
            Dim inf As New tabella_articoli
            Dim mng As New manager_tabella_articoli(stringa_di_connesione)
            If viewlista.ShowDialog = DialogResult.OK Then
                inf.id_prodotto = viewlista.dtgrid.Item(0, viewlista.dtgrid.CurrentCell.RowIndex).Value
                inf = mng.dettagli_record(inf)
                ' The article description is shown, with the cultivar on a second line when one
                ' exists.
                infcerca.fk_articolo = inf.id_prodotto
                txtarticoli.Text = inf.descrizione
                If inf.descrizione_cultivar <> "" Then
                    txtarticoli.Text = txtarticoli.Text & vbCrLf & inf.descrizione_cultivar
                End If
                viewlista.Close()
                viewlista = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Try
            Dim viewperiodo As New view_periodo
            ' The period dialog opens beside the grid, level with the date boxes; its dates are
            ' copied only on OK, and any error is ignored.
            viewperiodo.Location = New Point(dtgrid.Width, txtdal.Top + 150)
            If viewperiodo.ShowDialog() = DialogResult.OK Then
                txtdal.Text = viewperiodo.txtdal.Text
                txtal.Text = viewperiodo.txtal.Text
            End If
            viewperiodo.Dispose()
            viewperiodo = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbregistro_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbregistro.SelectedIndexChanged
       
    End Sub

    Private Sub cmbregistro_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles cmbregistro.SelectionChangeCommitted
        ' Stores the chosen register id, or 0 for the blank entry, in the filter.
        infcerca.fk_registro = cmbregistro.SelectedItem.value
    End Sub
End Class
