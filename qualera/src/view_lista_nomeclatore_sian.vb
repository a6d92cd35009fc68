' Shows nomenclature records in a grid so the user can pick one, and fills two combo boxes with
' the movement registers as filter options. Load fills the grid with every record using a fresh,
' empty filter object. After that, filtra copies the checkboxes and search text into the shared
' inf object and reloads the grid. The two combo handlers write register ids into the same inf, so
' those choices stay in effect for every later filtra call until changed. Double-click or Enter on
' the grid sets DialogResult to OK, which leaves the highlighted row for the caller.
Imports ixtelio

Public Class view_lista_nomeclatore_sian

    ''' <summary>
    ''' Shared filter state: filtra writes the checkbox and text fields into it, and the combo
    ''' handlers write the register ids.
    ''' </summary>
    Dim inf As New tabella_nomeclatore_magazzino
    Private Sub carica_registro_carico()
        Try


            ' Clearing first means a reload never duplicates entries, and the catch below also
            ' clears, so a failed load leaves the combo empty.
            cmbregcar.Items.Clear()
            Dim manager As New manager_tabella_registro_movimenti(stringa_di_connesione)
            Dim elenco As New List(Of tabella_registro_movimenti)
            elenco = manager.elenco_record()
            If Not IsNothing(elenco) Then
                cmbregcar.DisplayMember = "descrizione"
                ' A blank entry with id 0 goes first, so picking it sets fk_registro_carico to 0
                ' through the SelectionChangeCommitted handler.
                cmbregcar.Items.Add(New J(Of String, Integer)("", 0))
                For i = 0 To elenco.Count - 1
                    cmbregcar.Items.Add(New J(Of String, Integer)(elenco(i).descrizione, elenco(i).id_registro))

                Next

            Else

            End If
        Catch ex As Exception
            cmbregcar.Items.Clear()
        End Try
    End Sub
    Private Sub carica_registro_scarico()
        Try

            cmbregscar.Items.Clear()
            ' Reads the same register list as carica_registro_carico, so both combos offer the
            ' same entries.
            Dim manager As New manager_tabella_registro_movimenti(stringa_di_connesione)
            Dim elenco As New List(Of tabella_registro_movimenti)
            elenco = manager.elenco_record()
            If Not IsNothing(elenco) Then
                cmbregscar.DisplayMember = "descrizione"
                cmbregscar.Items.Add(New J(Of String, Integer)("", 0))
                For i = 0 To elenco.Count - 1
                    cmbregscar.Items.Add(New J(Of String, Integer)(elenco(i).descrizione, elenco(i).id_registro))

                Next

            Else

            End If
        Catch ex As Exception
            cmbregscar.Items.Clear()
        End Try
    End Sub
    Private Sub view_lista_nomeclatore_sian_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New System.Drawing.Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        Dim nomeclatore As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
        Dim elenco_nom As New List(Of tabella_nomeclatore_magazzino)
        Dim campo_nom As New tabella_nomeclatore_magazzino
        ' An empty filter object is passed here instead of inf, so this first load uses none of
        ' the checkbox or text settings.
        elenco_nom = nomeclatore.elenco_record(campo_nom)
        If Not IsNothing(elenco_nom) Then
            For i = 0 To elenco_nom.Count - 1
                ' Values are added by position, so their order must match the grid's column order:
                ' id, code, description, SIAN code and so on.
                dtgrid.Rows.Add(elenco_nom(i).id_nomeclatore, elenco_nom(i).codice, elenco_nom(i).descrizione, elenco_nom(i).codice_sian, elenco_nom(i).confezionamento, elenco_nom(i).compila_documento, elenco_nom(i).id_operazione, elenco_nom(i).numero_documento, elenco_nom(i).lettera_doc)
            Next

        End If
        nomeclatore = Nothing
        elenco_nom = Nothing
        carica_registro_scarico()
        carica_registro_carico()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' Closes the form when it is shown as a modal dialog; the clicked row stays current for
        ' the caller to read.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        filtra()
    End Sub
    Private Sub filtra()
        Dim nomeclatore As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
        Dim elenco_nom As New List(Of tabella_nomeclatore_magazzino)
        inf.carico = chkcar.Checked
        inf.scarico = chkscar.Checked
        inf.confezionamento = chkconf.Checked
        inf.compila_documento = chkdoc.Checked
        inf.cerca_sian = chksian.Checked
        inf.lavorazioni = chklav.Checked
        inf.descrizione = TextBox1.Text
        elenco_nom = nomeclatore.elenco_record(inf)
        ' Rows are cleared before the reload, so a Nothing result leaves the grid empty rather
        ' than showing stale rows.
        dtgrid.Rows.Clear()
        If Not IsNothing(elenco_nom) Then
            For i = 0 To elenco_nom.Count - 1
                dtgrid.Rows.Add(elenco_nom(i).id_nomeclatore, elenco_nom(i).codice, elenco_nom(i).descrizione, elenco_nom(i).codice_sian, elenco_nom(i).confezionamento, elenco_nom(i).compila_documento, elenco_nom(i).id_operazione, elenco_nom(i).numero_documento, elenco_nom(i).lettera_doc)
            Next
            ' Focus moves to the grid only when it has rows, so a following Enter goes to the
            ' grid's KeyDown and confirms the current row.
            If dtgrid.Rows.Count > 0 Then
                dtgrid.Focus()
            End If
        End If
        nomeclatore = Nothing
        elenco_nom = Nothing
    End Sub

    Private Sub cmbregscar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbregscar.SelectedIndexChanged

    End Sub

    Private Sub cmbregscar_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbregscar.SelectionChangeCommitted
        ' Only a committed user choice updates the filter; the value is read late-bound from the
        ' selected item.
        inf.fk_registro_scarico = cmbregscar.SelectedItem.value
    End Sub

    Private Sub cmbregcar_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbregcar.SelectedIndexChanged

    End Sub

    Private Sub cmbregcar_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbregcar.SelectionChangeCommitted
        inf.fk_registro_carico = cmbregcar.SelectedItem.value
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key as handled stops the grid's default Enter behavior of moving to the
            ' next row, so the highlighted row stays selected.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK

        End If

    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            filtra()

        End If


    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        TextBox1.Focus()
        ' The timer turns itself off on its first tick, so the search box receives focus only
        ' once.
        Timer1.Enabled = False
    End Sub
End Class
