' A product lookup form that fills a warehouse combo, searches articles by code, description or
' barcode with a starts, contains or ends match, and lists id, code, description and stock in a
' grid. The warehouse filter idmag starts from the constructor argument and changes only when the
' user commits a combo choice. Radio-button choices are restored from My.Settings on load and
' saved on close. Double-clicking a row sets DialogResult to OK.
Imports ixtelio
Public Class view_lista_prodotti
    ''' <summary>
    ''' Warehouse id passed to every search.
    ''' </summary>
    Dim idmag As Integer
    Private Sub carica_magazzini()

        ' in magazzini
        Try
            Me.cmblistamagazzini.Items.Clear()
            Dim mgm As New ixtelio.manager_tabella_magazzini(stringa_di_connesione)
            Dim lm As New List(Of ixtelio.tabella_magazzini)
            lm = mgm.elenco_record()
            If Not IsNothing(lm) Then
                Me.cmblistamagazzini.DisplayMember = "denominazione"
                ' A blank entry with Value 0 comes before the real warehouses, so choosing it sets
                ' idmag to 0. Anonymous items show denominazione and carry Value for late-bound
                ' reading later.
                Me.cmblistamagazzini.Items.Add(New With {.denominazione = "", .Value = 0})
                For c = 0 To lm.Count - 1
                    Me.cmblistamagazzini.Items.Add(New With {.denominazione = lm(c).denominazione, .Value = lm(c).id_magazzino})

                Next

            Else

            End If

        Catch ex As Exception
            ' On any failure the combo is emptied rather than left partly filled.
            Me.cmblistamagazzini.Items.Clear()

        End Try

    End Sub
    Private Sub carica_prodotti()

        Dim lp As New List(Of tabella_articoli)
        Dim mgpr As New manager_tabella_articoli(stringa_di_connesione)
        Dim pd As New tabella_articoli
        ' Only the field of the checked radio gets the search text. The others keep their
        ' tabella_articoli defaults.
        If rbcodice.Checked Then
            pd.codice = Me.txtcerca.Text
        End If
        If rbdescrizione.Checked Then
            pd.descrizione = Me.txtcerca.Text
        End If
        If rbbarcode.Checked Then
            pd.barcode = Me.txtcerca.Text
        End If


        ' If no match radio is checked, voce keeps the enum's default value.
        Dim voce As manager_tabella_articoli.voci
        If rbinizia.Checked Then
            voce = manager_tabella_articoli.voci.elem_che_iniziano
        End If
        If rbcontengono.Checked Then
            voce = manager_tabella_articoli.voci.elem_che_contengono
        End If
        If rbfiniscono.Checked Then
            voce = manager_tabella_articoli.voci.elem_che_finiscono
        End If

        lp = mgpr.elenco_record(pd, idmag, voce)

        ' Reset before the null check, so a Nothing result shows 0 and an empty grid.
        Me.tlsntrovati.Text = 0
        Me.dtgrid.Rows.Clear()

        If Not IsNothing(lp) Then

            Me.tlsntrovati.Text = CStr(lp.Count)
            For c = 0 To lp.Count - 1
                ' Column 0 must stay id_prodotto and column 1 codice, because the context-menu
                ' handler reads those cells by index.
                Me.dtgrid.Rows.Add(New Object() {lp(c).id_prodotto, lp(c).codice, lp(c).descrizione, lp(c).giacenza})

            Next

        End If


    End Sub

    Private Sub view_lista_prodotti_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        My.Settings.cerca_articolo_per_codice = rbcodice.Checked
        My.Settings.cerca_articolo_per_descrizione = rbdescrizione.Checked
        My.Settings.cerca_articolo_per_barcode = rbbarcode.Checked
        My.Settings.voci_articolo_che_iniziano = rbinizia.Checked
        My.Settings.voci_articolo_che_contengono = rbcontengono.Checked
        My.Settings.voci_articolo_finiscono = rbfiniscono.Checked
        My.Settings.Save()
        My.Settings.Reload()
    End Sub

    Private Sub view_lista_prodotti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Font = New Drawing.Font(Me.Font.FontFamily, CSng(My.Settings.dimensione_font))
        rbcodice.Checked = My.Settings.cerca_articolo_per_codice
        rbdescrizione.Checked = My.Settings.cerca_articolo_per_descrizione
        rbbarcode.Checked = My.Settings.cerca_articolo_per_barcode
        rbinizia.Checked = My.Settings.voci_articolo_che_iniziano
        rbcontengono.Checked = My.Settings.voci_articolo_che_contengono
        rbfiniscono.Checked = My.Settings.voci_articolo_finiscono
        carica_magazzini()
        ' A caller that sets stringadacercare before showing the form gets an immediate search. In
        ' VB, Nothing compares equal to "", so it skips the search too.
        If stringadacercare <> "" Then
            txtcerca.Text = stringadacercare
            carica_prodotti()
        End If

    End Sub

    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub txtcerca_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcerca.KeyDown
        If e.KeyCode = Keys.Enter Then
            carica_prodotti()
        End If

        If e.KeyCode = Keys.Down Then

        End If
    End Sub
    Public stringadacercare As String
    Private Sub txtcerca_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcerca.TextChanged

    End Sub
    ''' <summary>
    ''' idmag is stored before InitializeComponent, so the value is ready before Load runs a search.
    ''' </summary>
    Sub New(id_magazzino As Integer)

        idmag = id_magazzino
        InitializeComponent()
    End Sub

    Private Sub cmblistamagazzini_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmblistamagazzini.SelectedIndexChanged

    End Sub

    Private Sub cmblistamagazzini_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmblistamagazzini.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only on user choices, not when carica_magazzini fills the
        ' combo, so the constructor's warehouse survives loading. The lowercase value binds late
        ' to the anonymous item's Value.
        idmag = Me.cmblistamagazzini.SelectedItem.value

    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub ImpostaParametriAnaliticiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpostaParametriAnaliticiToolStripMenuItem.Click
        If dtgrid.CurrentCell Is Nothing Then Exit Sub
        ' Passes the current row's id and code, plus two empty strings.
        Dim vw As New view_analitica(Me.dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value, Me.dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value, "", "")
        vw.ShowDialog()
    End Sub
End Class
