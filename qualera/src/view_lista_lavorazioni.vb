' Shows the list of processing jobs in a grid and, when the cell in column 4 of a row is clicked,
' records that job as warehouse movements in the default warehouse. The click handler checks the
' row's quantity (column 2) and yield (column 3), then writes an unload of the raw article and
' loads for up to two product articles, taking the job, article, company and counter data from
' their managers. The grid is filled when the form loads, and its column order is the one the
' click handler reads by index. Double-click or Enter closes the form with OK.
Imports ixtelio
Public Class view_lista_lavorazioni

    Private Sub dtgrid_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellClick
        ' Only column 4 of a data row triggers the job; header clicks have RowIndex -1 and are
        ' ignored.
        If e.ColumnIndex = 4 AndAlso e.RowIndex >= 0 Then
            ' Runs form validation before the quantity and yield cells are read.
            Me.Validate()

            'controllo sulla validità dei campi di quantità e resa
            Dim mgx As New tabella_magazzini
            Dim mgc_1 As New manager_tabella_magazzini(stringa_di_connesione)
            mgx = mgc_1.record_predefinito()
            mgc_1 = Nothing
            ' An id of 0 means no default warehouse was returned, so the handler stops before any
            ' movement is written.
            If mgx.id_magazzino = 0 Then
                MsgBox("Specificare un magazzino predefinito", MsgBoxStyle.Exclamation, "Messaggio")
                mgx = Nothing
                Exit Sub
            End If
            ' Quantity must be numeric and above zero; the checks run before any insert, so a bad
            ' value leaves the warehouse untouched.
            If IsNumeric(dtgrid(2, e.RowIndex).Value) = True Then
                If dtgrid(2, e.RowIndex).Value <= 0 Then
                    MsgBox("Specificare una quantità superiore a zero", MsgBoxStyle.Exclamation, "Errore")
                    Exit Sub
                End If
            Else
                MsgBox("Specificare un valore numerico", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If
            ' Yield is checked the same way and is read as a percentage below.
            If IsNumeric(dtgrid(3, e.RowIndex).Value) = True Then
                If dtgrid(3, e.RowIndex).Value <= 0 Then
                    MsgBox("Specificare resa superiore a zero", MsgBoxStyle.Exclamation, "Errore")
                    Exit Sub
                End If
            Else
                MsgBox("Specificare un valore numerico", MsgBoxStyle.Exclamation, "Errore")
                Exit Sub
            End If

            Dim mxg_p_g As New tabella_movimenti_magazzino
            Dim mxg_p_r_1 As New tabella_movimenti_magazzino
            Dim mxg_p_r_2 As New tabella_movimenti_magazzino
            Dim mxg_c_o As New tabella_movimenti_magazzino
            ' Stays 0 when the job has no first product, so the second product then receives the
            ' whole quantity.
            Dim qta_1 As Double

            Dim lvr As New tabella_lavorazioni
            Dim lvgc As New manager_tabella_lavorazioni(stringa_di_connesione)
            lvr.id = dtgrid(0, e.RowIndex).Value
            lvr = lvgc.dettagli_record(lvr)
            lvgc = Nothing


            Dim art As New tabella_articoli
            Dim artc As New manager_tabella_articoli(stringa_di_connesione)
            Dim mgxc As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            ' Company record 1 supplies the stock-check switch and the number of decimals used to
            ' round loaded quantities.
            Dim azn As New tabella_azienda : azn.id_azienda = 1
            Dim aznc As New manager_tabella_azienda(stringa_di_connesione)
            azn = aznc.dettagli_record(azn)
            aznc = Nothing
            ' Unload of the raw article for the full quantity typed in the row.
            With mxg_c_o
                .disattiva_controllo_giacenza_articoli = azn.disattiva_controllo_giacenze
                .anno = My.Settings.anno_esercizio_incorso
                ' The record id and the operation number are read from per-year counters before
                ' each insert, so each movement gets values that follow the previous insert.
                .id_magazzino = mgxc.contatore_record(My.Settings.anno_esercizio_incorso)
                .fk_magazzino = mgx.id_magazzino
                .fk_nomeclatore = -1
                art.id_prodotto = lvr.fkarticolo_grezzo
                art = artc.dettagli_record(art)
                .fk_articolo = art.id_prodotto
                .codice_articolo = art.codice
                .descrizione_articolo = art.descrizione
                .fk_registro = art.fkregistro
                ' The operation date is today's date, written as a dd/MM/yyyy string.
                .data_operazione = Date.Now.ToString("dd/MM/yyyy")
                .numero_operazione = mgxc.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
                .data_documento = Nothing
                .carico = 0
                .scarico = dtgrid(2, e.RowIndex).Value
                .um = art.descrizione_um
            End With
            ' The unload is passed as the first argument; the loads below are passed as the
            ' second.
            mgxc.inserimento_record(mxg_c_o, Nothing)
            mxg_c_o = Nothing

            'prodotto 1

            If lvr.fkarticolo_prodotto > 0 Then
                With mxg_p_g
                    .disattiva_controllo_giacenza_articoli = azn.disattiva_controllo_giacenze
                    .anno = My.Settings.anno_esercizio_incorso
                    .id_magazzino = mgxc.contatore_record(My.Settings.anno_esercizio_incorso)
                    .fk_magazzino = mgx.id_magazzino
                    .fk_nomeclatore = -2
                    art.id_prodotto = lvr.fkarticolo_prodotto
                    art = artc.dettagli_record(art)
                    .fk_articolo = art.id_prodotto
                    .codice_articolo = art.codice
                    .descrizione_articolo = art.descrizione
                    .fk_registro = art.fkregistro
                    .data_operazione = Date.Now.ToString("dd/MM/yyyy")
                    .numero_operazione = mgxc.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
                    .data_documento = Nothing
                    qta_1 = (dtgrid(2, e.RowIndex).Value * dtgrid(3, e.RowIndex).Value / 100)
                    ' Rounded away from zero to the company's decimals, so 150.125 with 2 decimals
                    ' becomes 150.13.
                    .carico = Math.Round(qta_1, azn.decimali_qta, MidpointRounding.AwayFromZero)
                    .scarico = 0
                    .um = art.descrizione_um
                End With
                mgxc.inserimento_record(Nothing, mxg_p_g)
            End If
            mxg_p_g = Nothing

            ' The second product takes the remainder, computed from the unrounded qta_1: with 200
            ' and 75% it gets 200 − 150 = 50.
            If lvr.fkarticolo_prodotto_1 > 0 Then
                With mxg_p_r_1
                    .disattiva_controllo_giacenza_articoli = azn.disattiva_controllo_giacenze
                    .anno = My.Settings.anno_esercizio_incorso
                    .id_magazzino = mgxc.contatore_record(My.Settings.anno_esercizio_incorso)
                    .fk_magazzino = mgx.id_magazzino
                    .fk_nomeclatore = -3
                    art.id_prodotto = lvr.fkarticolo_prodotto_1
                    art = artc.dettagli_record(art)
                    .fk_articolo = art.id_prodotto
                    .codice_articolo = art.codice
                    .descrizione_articolo = art.descrizione
                    .fk_registro = art.fkregistro
                    .data_operazione = Date.Now.ToString("dd/MM/yyyy")
                    .numero_operazione = mgxc.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
                    .data_documento = Nothing
                    .carico = dtgrid(2, e.RowIndex).Value - qta_1
                    .scarico = 0
                    .um = art.descrizione_um
                End With
                mgxc.inserimento_record(Nothing, mxg_p_r_1)
            End If
            mxg_p_r_1 = Nothing

            mxg_p_r_2 = Nothing

            mgx = Nothing
            art = Nothing
            artc = Nothing
            lvr = Nothing
            mgxc = Nothing
            azn = Nothing

            MsgBox("Lavorazione avvenuta con successo", MsgBoxStyle.Information, "Messaggio")

        End If
    End Sub


    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' Setting DialogResult closes a modally shown form and reports OK to its caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub dtgrid_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid from also processing Enter before the form
            ' closes.
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from every job record: id, description, a starting quantity of 0 and the
    ''' job's stored yield, matching columns 0, 2 and 3 read by the click handler.
    ''' </summary>
    Private Sub carica_lavororazioni()
        Dim lvgc As New manager_tabella_lavorazioni(stringa_di_connesione)
        Dim lvr As New List(Of tabella_lavorazioni)
        lvr = lvgc.elenco_record()

        ' Rows are cleared first, so a Nothing list leaves the grid empty instead of keeping stale
        ' rows.
        dtgrid.Rows.Clear()
        If IsNothing(lvr) = False Then
            For ct As Integer = 0 To lvr.Count - 1
                dtgrid.Rows.Add(lvr(ct).id, lvr(ct).descrizione_lavorazione, 0, lvr(ct).resa)
            Next
        End If
    End Sub

    Private Sub view_lista_lavorazioni_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The grid is filled once, when the form loads.
        carica_lavororazioni()
    End Sub
End Class
