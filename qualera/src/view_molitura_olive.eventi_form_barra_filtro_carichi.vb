Imports ixtelio

Partial Public Class view_molitura_olive
    Inherits System.Windows.Forms.Form

#Region "apertura e chiusura"

    ''' <summary>
    ''' Prepares a new milling: lines and warehouses in their lists, the default line and
    ''' warehouse, the operation date and the window of loads to mill.
    ''' </summary>
    Private Sub view_molitura_olive_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Each combo item is an anonymous object: the combo shows its "denominazione" and keeps
        ' the record key in Value, which the SelectionChangeCommitted handlers read late-bound as
        ' SelectedItem.value.
        Try
            cmblinea.Items.Clear()
            cmblinea.DisplayMember = "denominazione"
            Dim manager_line As New manager_tabella_linea_lavorazione(stringa_di_connesione)
            Dim linee As List(Of tabella_linea_lavorazione) = manager_line.elenco_record()
            ' A list of Nothing leaves the combo empty without raising an error.
            If Not IsNothing(linee) Then
                For i As Integer = 0 To linee.Count - 1
                    cmblinea.Items.Add(New With {.denominazione = linee(i).descrizione, .Value = linee(i).id_linea})
                Next
            End If
            manager_line = Nothing

            cmblistamagazzini.Items.Clear()
            cmblistamagazzini.DisplayMember = "denominazione"
            Dim manager_magazzini As New manager_tabella_magazzini(stringa_di_connesione)
            Dim magazzini As List(Of tabella_magazzini) = manager_magazzini.elenco_record()
            If Not IsNothing(magazzini) Then
                For i As Integer = 0 To magazzini.Count - 1
                    cmblistamagazzini.Items.Add(New With {.denominazione = magazzini(i).denominazione, .Value = magazzini(i).id_magazzino})
                Next
            End If
            manager_magazzini = Nothing

            ' Loads to mill are looked for from the days set for the movement lists, or else from
            ' the start of the financial year.
            If IsNumeric(My.Settings.visualizza_movimenti_dal) Then
                ' The setting is used as a count of days back from today. For example, 30 sets the
                ' start of the window to today minus 30 days. If neither branch applies, txtdal
                ' keeps its current value.
                txtdal.Value = Date.Today.AddDays(-My.Settings.visualizza_movimenti_dal)
            ElseIf My.Settings.anno_esercizio_incorso > 0 Then
                txtdal.Value = New Date(My.Settings.anno_esercizio_incorso, 1, 1)
            End If
        Catch ex As Exception
            ' An error here only shows a message. The form still goes on to the Nuovo step below.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        ' The Nuovo handler is called directly, so the form opens ready for a new milling. The
        ' call sits outside the Try, so errors raised by Nuovo are not caught here.
        ToolStripButton5_Click(sender, e)
    End Sub

    Private Sub view_molitura_olive_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' The timer is stopped so that a tick still pending cannot propose numbers on a form that
        ' is closing.
        Timer1.Enabled = False
        view_lst_1 = Nothing
    End Sub

    Private Sub view_molitura_olive_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Quantities and yields take the decimal comma.
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    ''' <summary>
    ''' Runs once after the form is made ready for a new milling (Load, Nuovo, after a save):
    ''' proposes the operation numbers, which a save has just used up.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' The timer disables itself first, so each enabling produces exactly one proposal.
        Timer1.Enabled = False
        If nuovo = True Then
            ' Only a read-only box gets a proposed number. A box unlocked through the "Abilita per
            ' modifica" menu keeps the number the user typed.
            If txtnum.ReadOnly = True Then
                Dim manager_nomeclatore As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
                ' This counter is kept per nomenclature entry, while the second counter below is
                ' kept per financial year.
                txtnum.Text = manager_nomeclatore.contatore_numero_operazione(idnomeclatore)
                manager_nomeclatore = Nothing
            End If
            If txtnmanno.ReadOnly = True Then
                Dim manager_mov As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                txtnmanno.Text = manager_mov.contatore_numero_operazione(My.Settings.anno_esercizio_incorso)
                manager_mov = Nothing
            End If
        End If
    End Sub

#End Region

#Region "barra comandi"

    ''' <summary>
    ''' Nuovo: fresh movement records, the default line and warehouse, now as operation time.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ' Six fresh records are created: the olive unload, oil load, oil unload, pomace load,
        ' water load and the search criteria. They must exist before setta_linea runs below,
        ' because it writes article keys onto them.
        infscarolive = New tabella_movimenti_magazzino
        infcarolio = New tabella_movimenti_magazzino
        infscarolio = New tabella_movimenti_magazzino
        infcarsansa = New tabella_movimenti_magazzino
        infcaracqua = New tabella_movimenti_magazzino
        infmagacerca = New tabella_movimenti_magazzino
        ' The number boxes are locked again so that the timer's next tick proposes both numbers.
        txtnum.ReadOnly = True
        txtnmanno.ReadOnly = True
        txtnum.Text = ""
        txtnmanno.Text = ""
        txtannatacar.Text = ""
        ' An id of 0 means no producer is selected, the same state Button2 leaves.
        txtidanaga.Text = 0
        txtsoggetto.Text = ""
        Panel4.Visible = False

        Dim manager_line As New manager_tabella_linea_lavorazione(stringa_di_connesione)
        Dim linea As tabella_linea_lavorazione = manager_line.record_predefinito()
        manager_line = Nothing
        ' When there is no default line, setta_linea(0) zeroes the yields, descriptions, ceiling
        ' and article keys.
        If Not IsNothing(linea) Then
            cmblinea.Text = linea.descrizione
            setta_linea(linea.id_linea)
        Else
            setta_linea(0)
        End If

        Dim manager_magazzini As New manager_tabella_magazzini(stringa_di_connesione)
        Dim magazzino As tabella_magazzini = manager_magazzini.record_predefinito()
        manager_magazzini = Nothing
        ' When there is no default warehouse, info_magazzino and the combo text keep whatever they
        ' held before.
        If Not IsNothing(magazzino) Then
            info_magazzino.id_magazzino = magazzino.id_magazzino
            cmblistamagazzini.Text = magazzino.denominazione
        End If

        txtdtop.Text = Date.Today
        ' Both parts of the time are padded to two digits. For example, 9:05 becomes "09:05".
        txtora.Text = Date.Now.Hour.ToString("00") & ":" & Date.Now.Minute.ToString("00")
        ' This call must come after the date and time are set, because it reads txtdtop and txtora
        ' to compute the end of the window.
        finestra_carichi()
        ' abilita_campi sets nuovo and starts Timer1, which proposes the numbers.
        abilita_campi()
    End Sub

    ''' <summary>
    ''' Elimina: removes the milling on screen through the manager's routine for its kind; the
    ''' milled loads in the grid go back to "to mill".
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' An id_magazzino of 0 on the oil load means no saved milling is on screen. IsNothing is
        ' tested before it, so id_magazzino is never read on Nothing.
        If nuovo = True Or IsNothing(infcarolio) OrElse infcarolio.id_magazzino = 0 Then Exit Sub
        If MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, "Elimina") = vbNo Then Exit Sub
        Try
            Dim manager_mov As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            ' The olive unload is the record the oil load points back to, when the search left it
            ' unread (third-party milling finds its unload through the trace instead).
            If idnomeclatore <> -30 And infscarolive.id_magazzino = 0 And infcarolio.id_operazione_precedente > 0 Then
                infscarolive.id_magazzino = infcarolio.id_operazione_precedente
                infscarolive.anno = infcarolio.anno
                infscarolive = manager_mov.dettagli_record(infscarolive)
            End If
            Dim mov As New List(Of tabella_movimenti_magazzino)
            ' Every row shown in the grid goes into the list passed to the delete routine, checked
            ' or not. Each entry carries the key from column 0 and the year from column 12.
            For i As Integer = 0 To dtgrid.RowCount - 1
                Dim riga As New tabella_movimenti_magazzino
                riga.id_magazzino = dtgrid.Item(0, i).Value
                riga.anno = dtgrid.Item(12, i).Value
                mov.Add(riga)
            Next
            Dim eliminato As Boolean
            ' The third-party routine also receives the oil unload record, which the other routine
            ' does not take.
            If idnomeclatore = -30 Then
                eliminato = manager_mov.elimina_molitura_conto_terzi(infscarolive, infcarolio, infscarolio, infcarsansa, infcaracqua, mov)
            Else
                eliminato = manager_mov.elimina_molitura(infscarolive, infcarolio, infcarsansa, infcaracqua, mov)
            End If
            manager_mov = Nothing
            ' The screen is reset only when the delete reports success. A False result leaves
            ' everything as it is, with no message.
            If eliminato = True Then
                MsgBox("Eliminazione avvenuta con successo", MsgBoxStyle.Information, "DrateZo")
                ToolStripButton5_Click(sender, e)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Prova molitura: works out oil, pomace and water of the selected loads from the yields,
    ''' without saving.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        conteggio_totale()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Dim manager_mov As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        ' The result is passed on as the id of the last operation to load. A value of 0 or less
        ' leaves the screen unchanged.
        Dim ulm As Integer = manager_mov.ultimo_numero_id_da_magazzino1_e_nomeclatore(My.Settings.anno_esercizio_incorso, idnomeclatore)
        manager_mov = Nothing
        If ulm > 0 Then carica_ultima_operazione(ulm)
    End Sub

#End Region

#Region "filtro dei carichi da molire"

    Private Sub btnfiltra_Click(sender As Object, e As EventArgs) Handles btnfiltra.Click
        ' Filtering runs only while a new milling is being composed, so the grid of a loaded
        ' operation is not replaced.
        If nuovo = False Then Exit Sub
        dtgrid.Rows.Clear()
        filtra_movimenti()
        conteggio_totale()
    End Sub

    ''' <summary>
    ''' Picks the producer whose loads and bins are listed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim visualizzatore As New view_lista_anagrafica
            If visualizzatore.ShowDialog = DialogResult.OK Then
                ' The producer id is taken from column 0 of the picker's current row. Button10's
                ' handler then runs with that id.
                txtidanaga.Text = visualizzatore.dtgrid.Item(0, visualizzatore.dtgrid.CurrentCell.RowIndex).Value
                Button10_Click(sender, e)
            End If
            ' The picker is disposed only when no exception occurs. Any error ends the pick
            ' silently.
            visualizzatore.Dispose()
            visualizzatore = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Zero on the search record and in the id box both mean "any producer".
        infmagacerca.fk_anagrafica = 0
        txtidanaga.Text = 0
        txtsoggetto.Text = ""
        dtgridbins.Rows.Clear()
        Panel4.Visible = False
    End Sub

    ''' <summary>
    ''' Picks the olives whose loads are listed (by default the olives of the line).
    ''' </summary>
    Private Sub btncercatipodoc_Click(sender As Object, e As EventArgs) Handles btncercatipodoc.Click
        Try
            Dim vista As New view_lista_prodotti_sian
            If vista.ShowDialog = DialogResult.OK Then
                Dim gestore As New manager_tabella_articoli(stringa_di_connesione)
                Dim articolo As New tabella_articoli
                ' The product id comes from column 0 of the picker's current row and is then read
                ' back in full. If that read returns Nothing, the search keeps its previous
                ' article.
                articolo.id_prodotto = vista.dtgrid.Item(0, vista.dtgrid.CurrentCell.RowIndex).Value
                articolo = gestore.dettagli_record(articolo)
                gestore = Nothing
                If Not IsNothing(articolo) Then
                    infmagacerca.fk_articolo = articolo.id_prodotto
                    txtprodotti.Text = articolo.descrizione
                End If
            End If
            vista.Dispose()
            vista = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnannullannata_Click(sender As Object, e As EventArgs) Handles btnannullannata.Click
        ' Back to the olives of the line.
        infmagacerca.fk_articolo = infscarolive.fk_articolo
        txtprodotti.Text = ""
    End Sub

    Private Sub cmblistamagazzini_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmblistamagazzini.SelectedIndexChanged
        ' This event also fires when code sets the combo text, as Nuovo does. It only records the
        ' warehouse id, while SelectionChangeCommitted also updates the search and filters again.
        If Not IsNothing(cmblistamagazzini.SelectedItem) Then info_magazzino.id_magazzino = cmblistamagazzini.SelectedItem.value
    End Sub

    Private Sub cmblistamagazzini_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmblistamagazzini.SelectionChangeCommitted
        ' Another warehouse has other loads to mill.
        info_magazzino.id_magazzino = cmblistamagazzini.SelectedItem.value
        infmagacerca.fk_magazzino = info_magazzino.id_magazzino
        If nuovo = True Then
            dtgrid.Rows.Clear()
            filtra_movimenti()
            conteggio_totale()
        End If
    End Sub

    ''' <summary>
    ''' Olives and oil of a test run give the oil yield, as oil / olives * 100.
    ''' </summary>
    Private Sub txtqtaolio1_TextChanged(sender As Object, e As EventArgs) Handles txtqtaolio1.TextChanged
        ' Both quantity boxes call resa_da_prova, so editing either one recomputes the yield.
        resa_da_prova()
    End Sub

    Private Sub txtqtaolive1_TextChanged(sender As Object, e As EventArgs) Handles txtqtaolive1.TextChanged
        resa_da_prova()
    End Sub

    Private Sub resa_da_prova()
        ' The yield box is left unchanged unless both texts are numeric and olives are above 0,
        ' which also keeps the division off zero. For example, 18 of oil from 125 of olives gives
        ' 14.4.
        If IsNumeric(txtqtaolive1.Text) And IsNumeric(txtqtaolio1.Text) Then
            If CDbl(txtqtaolive1.Text) > 0 Then
                ' The result is rounded to 2 decimals. For example, 1 from 3 gives 33.33.
                txtresa.Text = Math.Round(CDbl(txtqtaolio1.Text) / CDbl(txtqtaolive1.Text) * 100, 2, MidpointRounding.AwayFromZero)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The loads to mill end the day before the operation at 23:59; for -30 and -31 at the
    ''' operation itself (as the date link sets them).
    ''' </summary>
    Private Sub finestra_carichi()
        ' A date that does not parse leaves the window as it was.
        If Not IsDate(txtdtop.Text) Then Exit Sub
        If idnomeclatore = -30 Or idnomeclatore = -31 Then
            txtal.Text = txtdtop.Text
            txtora1.Text = txtora.Text
        Else
            ' For example, an operation on the 15th ends the window at the 14th, 23:59.
            txtal.Text = CDate(txtdtop.Text).AddDays(-1)
            txtora1.Text = "23:59"
        End If
    End Sub

#End Region

#Region "campi"

    Private Sub AbilitaPerModificaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbilitaPerModificaToolStripMenuItem.Click
        ' Once the box is unlocked, the timer no longer overwrites the operation number.
        txtnum.ReadOnly = False
    End Sub

    Private Sub AbilitaPerModificaToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AbilitaPerModificaToolStripMenuItem1.Click
        txtnmanno.ReadOnly = False
    End Sub

    Private Sub txtnmanno_GotFocus(sender As Object, e As EventArgs) Handles txtnmanno.GotFocus
        txtnmanno.BackColor = Color.Bisque
    End Sub
    Private Sub txtnmanno_KeyDown(sender As Object, e As KeyEventArgs) Handles txtnmanno.KeyDown
        ' Enter moves along this chain: txtnmanno, txtnum, txtdtop, txtora, txtresa.
        If e.KeyCode = Keys.Enter Then txtnum.Focus()
    End Sub
    Private Sub txtnmanno_LostFocus(sender As Object, e As EventArgs) Handles txtnmanno.LostFocus
        txtnmanno.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtnum_GotFocus(sender As Object, e As EventArgs) Handles txtnum.GotFocus
        txtnum.BackColor = Color.Bisque
    End Sub
    Private Sub txtnum_KeyDown(sender As Object, e As KeyEventArgs) Handles txtnum.KeyDown
        If e.KeyCode = Keys.Enter Then txtdtop.Focus()
    End Sub
    Private Sub txtnum_LostFocus(sender As Object, e As EventArgs) Handles txtnum.LostFocus
        txtnum.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtdtop_GotFocus(sender As Object, e As EventArgs) Handles txtdtop.GotFocus
        ' The whole text is selected so that typing replaces the date.
        txtdtop.SelectionStart = 0
        txtdtop.SelectionLength = txtdtop.TextLength
        txtdtop.BackColor = Color.Bisque
    End Sub
    Private Sub txtdtop_KeyDown(sender As Object, e As KeyEventArgs) Handles txtdtop.KeyDown
        If e.KeyCode = Keys.Enter Then txtora.Focus()
    End Sub
    Private Sub txtdtop_LostFocus(sender As Object, e As EventArgs) Handles txtdtop.LostFocus
        txtdtop.BackColor = Color.White
        ' Leaving the date moves the load window only for a new milling. A loaded operation keeps
        ' its window.
        If nuovo = True Then finestra_carichi()
    End Sub

    Private Sub txtora_GotFocus(sender As Object, e As EventArgs) Handles txtora.GotFocus
        txtora.SelectionStart = 0
        txtora.SelectionLength = txtora.TextLength
        txtora.BackColor = Color.Bisque
    End Sub
    Private Sub txtora_KeyDown(sender As Object, e As KeyEventArgs) Handles txtora.KeyDown
        If e.KeyCode = Keys.Enter Then txtresa.Focus()
    End Sub
    Private Sub txtora_LostFocus(sender As Object, e As EventArgs) Handles txtora.LostFocus
        txtora.BackColor = Color.White
        ' A change of time matters only for -30 and -31, whose window ends at the operation time
        ' itself.
        If nuovo = True Then finestra_carichi()
    End Sub

#End Region

End Class
