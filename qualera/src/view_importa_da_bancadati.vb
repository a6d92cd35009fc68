Imports ixtelio
''' <summary>
''' Form that searches the anagrafica records of a second database file, whose path is in TextBox1,
''' shows them in dtgrid, and can copy the selected record into the database reached through
''' stringa_di_connesione.
''' </summary>
Public Class view_importa_da_bancadati
    ''' <summary>
    ''' Holds the list from the last search, or Nothing when the manager returned Nothing; it is
    ''' only assigned in carica_anagrafica.
    ''' </summary>
    Private lstampa As New List(Of tabella_anagrafica)
    ''' <summary>
    ''' Restores the font size and the search, match and type radio buttons from My.Settings;
    ''' rbtecnici, rbdavalidare and rbdaexsp are not restored here.
    ''' </summary>
    Private Sub view_importa_da_bancadati_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
        rbcodice.Checked = My.Settings.cerca_anagrafica_per_codice
        rbdenominazione.Checked = My.Settings.cerca_anagrafica_per_denominazione
        rbcitta.Checked = My.Settings.cerca_anagrafica_per_citta
        rbpiva.Checked = My.Settings.cerca_anagrafica_per_piva
        rbcf.Checked = My.Settings.cerca_anagrafica_per_cf
        rbinizia.Checked = My.Settings.voci_anagrafica_che_iniziano
        rbcontengono.Checked = My.Settings.voci_anagrafica_che_contengono
        rbfiniscono.Checked = My.Settings.voci_anagrafica_che_finiscono
        rbcliente.Checked = My.Settings.clienti
        rbfornitori.Checked = My.Settings.fornitori
        rbtrasportatori.Checked = My.Settings.trasportatori
        rbentrambi.Checked = My.Settings.entrambi
    End Sub
    Private Sub txtcerca_KeyDown(sender As Object, e As KeyEventArgs) Handles txtcerca.KeyDown
        ' Only Enter starts a search, and only once a source database path is present in TextBox1;
        ' with an empty path a warning is shown and nothing is queried.
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            If TextBox1.Text = "" Then
                MsgBox("Specificare l'azienda da cuicaricare il contatto", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            carica_anagrafica()

        End If
    End Sub
    ''' <summary>
    ''' Builds a filter record x and three enum choices from the radio buttons and check boxes,
    ''' passes them to elenco_record on the source database, then rebuilds the grid and the found
    ''' counter from the result.
    ''' </summary>
    Private Sub carica_anagrafica()
        Try
            ''aggiorno il cursore
            Me.Cursor = Cursors.WaitCursor
            ' DoEvents lets the wait cursor be drawn before the query blocks the UI thread.
            Application.DoEvents()
            ''dichiarazioni
            Dim lista As New List(Of tabella_anagrafica)
            ' The Jet OLEDB provider opens the Access file whose path the user typed or picked in
            ' TextBox1, so each search reads that file rather than the program's own database.
            Dim mng_anagrafica As New manager_tabella_anagrafica("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBox1.Text & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")

            Dim x As New tabella_anagrafica
            Dim ricerca_per As manager_tabella_anagrafica.cerca_per
            Dim voce As manager_tabella_anagrafica.voci
            Dim tipo_anagrafica As manager_tabella_anagrafica.tipo_anagrafica
            ' Only the field matching the checked button receives the typed text; if no button is
            ' checked, ricerca_per keeps its enum default and x carries no search text.
            If rbcodice.Checked = True Then
                ricerca_per = manager_tabella_anagrafica.cerca_per.codice
                x.codice = txtcerca.Text
            End If
            If rbdenominazione.Checked = True Then
                ricerca_per = manager_tabella_anagrafica.cerca_per.denominazione
                x.denominazione = txtcerca.Text
            End If
            If rbcitta.Checked = True Then
                ricerca_per = manager_tabella_anagrafica.cerca_per.citta
                x.citta = txtcerca.Text
            End If
            If rbpiva.Checked = True Then
                ricerca_per = manager_tabella_anagrafica.cerca_per.partitaiva
                x.partita_iva = txtcerca.Text
            End If
            If rbcf.Checked = True Then
                ricerca_per = manager_tabella_anagrafica.cerca_per.codice_fiscale
                x.codice_fiscale = txtcerca.Text
            End If
            ''controllo voce di ricerca
            If rbinizia.Checked Then
                voce = manager_tabella_anagrafica.voci.inizia
            End If
            If rbcontengono.Checked Then
                voce = manager_tabella_anagrafica.voci.contiene
            End If
            If rbfiniscono.Checked Then
                voce = manager_tabella_anagrafica.voci.termina
            End If
            ''controllo il tipo di anagrafica
            If rbcliente.Checked Then
                tipo_anagrafica = manager_tabella_anagrafica.tipo_anagrafica.clienti
            End If
            If rbfornitori.Checked Then
                tipo_anagrafica = manager_tabella_anagrafica.tipo_anagrafica.fornitori
            End If
            If rbtrasportatori.Checked Then
                tipo_anagrafica = manager_tabella_anagrafica.tipo_anagrafica.trasportatori
            End If
            If rbtecnici.Checked Then
                tipo_anagrafica = manager_tabella_anagrafica.tipo_anagrafica.tecnici_installatori
            End If
            If rbentrambi.Checked Then
                tipo_anagrafica = manager_tabella_anagrafica.tipo_anagrafica.entrambi
            End If
            ' rbdavalidare and rbdaexsp are tested last, so when either is checked it overrides
            ' any client, supplier or carrier choice made above.
            If rbdavalidare.Checked = True Then
                tipo_anagrafica = manager_tabella_anagrafica.tipo_anagrafica.datovalidare
            End If
            If rbdaexsp.Checked = True Then
                tipo_anagrafica = manager_tabella_anagrafica.tipo_anagrafica.da_esportare
            End If
            ' The year and the three invoice check boxes are set on the filter on every search,
            ' whichever field is being searched.
            x.anno = My.Settings.anno_esercizio_incorso
            x.emette_fattura = chkft.Checked
            x.autofattura = chkautoft.Checked
            x.ricevuta_fiscale = chkric.Checked
            lista = mng_anagrafica.elenco_record(x, ricerca_per, voce, tipo_anagrafica)
            ''carico la vista come contatti
            tlsntrovati.Text = 0
            Me.dtgrid.Rows.Clear()
            If IsNothing(lista) = True Then
                Me.lstampa = Nothing
            Else
                lstampa = lista
                Me.tlsntrovati.Text = lista.Count
                For i = 0 To lista.Count - 1
                    ' Column 0 receives id_anagrafica, which
                    ' SituazionePedaneToolStripMenuItem_Click reads back to find the record; the
                    ' sixteenth value is always the constant True.
                    Me.dtgrid.Rows.Add(lista(i).id_anagrafica, lista(i).codice, lista(i).denominazione, lista(i).indirizzo, lista(i).citta, lista(i).partita_iva, lista(i).codice_fiscale, lista(i).plafon, lista(i).plafon_speso, lista(i).plafon_disponobile, lista(i).stato_ditta, lista(i).esportato, lista(i).id_paese, lista(i).codice_provincia, lista(i).codice_comune, True, lista(i).codice_fattureelettronica)
                Next
                ' Focus moves to the grid only when there is at least one row to move through.
                If lista.Count > 0 Then
                    dtgrid.Focus()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        ' Placed after the Try block, so the cursor is restored both after success and after a
        ' caught error.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub txtcerca_TextChanged(sender As Object, e As EventArgs) Handles txtcerca.TextChanged

    End Sub

    ''' <summary>
    ''' Opens view_elencoaz modally and, on OK, copies column 1 of its current row into TextBox1 as
    ''' the source database path.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim ff As New view_elencoaz
            If ff.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.TextBox1.Text = ff.dtgrid.Item(1, ff.dtgrid.CurrentCell.RowIndex).Value
            End If
            ff.Dispose()
            ff = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the selected grid record from the source database into the target database after a
    ''' duplicate check.
    ''' </summary>
    Private Sub SituazionePedaneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SituazionePedaneToolStripMenuItem.Click
        Dim anagrafica As New tabella_anagrafica
        Dim mng_anagr_libero As New manager_tabella_anagrafica("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & TextBox1.Text & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
        ' Without a current cell there is no selected record, so the method stops; the source
        ' manager has already been created at this point.
        If IsNothing(Me.dtgrid.CurrentCell) Then
            Exit Sub
        End If
        anagrafica.id_anagrafica = Me.dtgrid.Item(0, Me.dtgrid.CurrentCell.RowIndex).Value
        ' The grid holds only some columns, so the full record is reloaded from the source
        ' database by its id.
        anagrafica = mng_anagr_libero.dettagli_record(anagrafica)

        If IsNothing(anagrafica) = False Then
            ''inserimento 
            Dim a_c_inserimento As tabella_anagrafica
            a_c_inserimento = anagrafica
            ''inserimento id
            Dim manager_a_c As New manager_tabella_anagrafica(stringa_di_connesione)
            ''verifico esistenza
            If a_c_inserimento.partita_iva <> "" Then
                Dim anagrafica_controllo As New tabella_anagrafica
                anagrafica_controllo.partita_iva = a_c_inserimento.partita_iva
                If manager_a_c.controllo(anagrafica_controllo) = False Then
                    Exit Sub
                End If
            End If
            If a_c_inserimento.codice_fiscale <> "" Then
                Dim anagrafica_controllo As New tabella_anagrafica
                anagrafica_controllo.codice_fiscale = a_c_inserimento.codice_fiscale
                If manager_a_c.controllo(anagrafica_controllo) = False Then
                    Exit Sub
                End If
            End If
            With a_c_inserimento
                ' A new id comes from the target's counter, and the foreign key fields are zeroed
                ' so no link values from the source database are carried over.
                .id_anagrafica = manager_a_c.contatore_record
                .fk_agente = 0
                .fk_banca = 0
                .fk_iva = 0
                .fk_listino = 0
                .fk_pagamento = 0
            End With
            ' Only a True result shows a message; a False result ends without any notice to the
            ' user.
            If manager_a_c.inserimento_record(a_c_inserimento) = True Then
                MsgBox("Inserimento avvenuto con successo", MsgBoxStyle.Information, "Messaggio")
            End If
            manager_a_c = Nothing
            a_c_inserimento = Nothing
            anagrafica = Nothing
            mng_anagr_libero = Nothing

        End If
    End Sub
End Class
