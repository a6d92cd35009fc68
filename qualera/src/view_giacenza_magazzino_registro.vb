Imports ixtelio
''' <summary>
''' Stock of every article, cultivar and vintage (Magazzino ▸ Giacenze ▸ Tutte) at a date, for one
''' warehouse and one movement register or all of them, from
''' manager_tabella_movimenti_magazzino.giacenza_articoli_per_magazzino. "Stampa" hands the list
''' shown to stampa_giacenze (giacenze.rdlc).
''' </summary>
Public Class view_giacenza_magazzino_registro

    ''' <summary>
    ''' These lists run parallel to the combo items: id_magazzini(k) is the id of cmbmagazzino item
    ''' k, and id_registri works the same way for cmbregistro. Index 0 holds 0 for the blank entry.
    ''' </summary>
    Dim id_magazzini As New List(Of Integer)
    Dim id_registri As New List(Of Integer)
    ''' <summary>
    ''' Holds the list from the last filtra, so Stampa prints the rows the grid shows.
    ''' </summary>
    Dim lststampa As New List(Of tabella_movimenti_magazzino)

    Private Sub view_giacenza_magazzino_registro_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        txtdata.Value = Date.Today

        ' The first, blank entry of each list means every warehouse / register (id 0).
        cmbmagazzino.Items.Clear()
        id_magazzini.Clear()
        cmbmagazzino.Items.Add("")
        id_magazzini.Add(0)
        Dim man As New manager_tabella_magazzini(stringa_di_connesione)
        Dim lista_mag As List(Of tabella_magazzini) = man.elenco_record
        If Not IsNothing(lista_mag) Then
            For i As Integer = 0 To lista_mag.Count - 1
                cmbmagazzino.Items.Add(lista_mag(i).denominazione)
                id_magazzini.Add(lista_mag(i).id_magazzino)
            Next
        End If
        ' Starts on the blank entry and moves to the default warehouse only if its id is among
        ' those loaded.
        cmbmagazzino.SelectedIndex = 0
        Dim predefinito As tabella_magazzini = man.record_predefinito
        If Not IsNothing(predefinito) Then
            Dim k As Integer = id_magazzini.IndexOf(predefinito.id_magazzino)
            If k >= 0 Then cmbmagazzino.SelectedIndex = k
        End If

        cmbregistro.Items.Clear()
        id_registri.Clear()
        cmbregistro.Items.Add("")
        id_registri.Add(0)
        Dim manreg As New manager_tabella_registro_movimenti(stringa_di_connesione)
        Dim lista_reg As List(Of tabella_registro_movimenti) = manreg.elenco_record
        If Not IsNothing(lista_reg) Then
            For i As Integer = 0 To lista_reg.Count - 1
                cmbregistro.Items.Add(lista_reg(i).descrizione)
                id_registri.Add(lista_reg(i).id_registro)
            Next
        End If
        cmbregistro.SelectedIndex = 0

        filtra()
    End Sub

    Private Sub filtra()
        Me.Cursor = Cursors.WaitCursor
        dtgrid.Rows.Clear()
        lststampa = New List(Of tabella_movimenti_magazzino)
        Dim filtro As New tabella_movimenti_magazzino
        ' Only a non-blank choice sets fk_magazzino or fk_registro; with index 0 they keep the new
        ' object's default.
        If cmbmagazzino.SelectedIndex > 0 Then filtro.fk_magazzino = id_magazzini(cmbmagazzino.SelectedIndex)
        If cmbregistro.SelectedIndex > 0 Then filtro.fk_registro = id_registri(cmbregistro.SelectedIndex)
        ' The vintage text is passed as typed, even when empty.
        filtro.annata = txtannata.Text
        ' The whole chosen day counts: the cutoff is its last minute.
        filtro.data_giacenza = txtdata.Value.Date.AddDays(1).AddMinutes(-1)
        Dim man As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        Dim lista As List(Of tabella_movimenti_magazzino) = man.giacenza_articoli_per_magazzino(filtro)
        If Not IsNothing(lista) Then
            ' If the result is Nothing, the grid stays empty and the print list is the fresh empty
            ' one, so old rows are never printed.
            lststampa = lista
            For i As Integer = 0 To lista.Count - 1
                dtgrid.Rows.Add(lista(i).fk_articolo, lista(i).descrizione_articolo, lista(i).descrizione_cultivar, lista(i).annata, lista(i).giacenza)
            Next
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub tlsfiltra_Click(sender As Object, e As EventArgs) Handles tlsfiltra.Click
        filtra()
    End Sub

    Private Sub tlsstampa_Click(sender As Object, e As EventArgs) Handles tlsstampa.Click
        ' The warehouse name and date are read when printing, not taken from the last filtra; the
        ' name is blank when all warehouses are selected.
        stampa_giacenze(lststampa, cmbmagazzino.Text, txtdata.Value.ToString("dd/MM/yyyy"))
    End Sub
End Class
