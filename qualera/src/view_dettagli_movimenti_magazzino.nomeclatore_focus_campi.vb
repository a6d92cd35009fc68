' Drives keyboard entry on the warehouse movement detail form. Each field turns Bisque while it
' has focus. Enter moves focus along a fixed chain of fields, and F1 opens the lookup for that
' field. carica_nomeclatore_f1 looks up a nomenclature record by a typed code and fills the shared
' records info_nomeclatore, info_magazzino_carico and info_magazzino_scarico. Later handlers read
' those records: Timer1_Tick and txtcomm_KeyDown use the opz_ flags and the visibility of
' picscarico and piccarico to choose where focus goes next. The remaining buttons copy the last
' movement of the current year, clear parts of the carico or scarico side, or fill the registry
' data on both sides.
Imports ixtelio
Imports ixtelio.manager_tabella_movimenti_magazzino
Imports ixtelio.tabella_movimenti_magazzino
Imports ixtelio.tabella_nomeclatore_magazzino
Imports ixtelio.manager_tabella_nomeclatore_magazzino
Imports ixtelio.manager_tabella_articoli


Partial Public Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prompts for a code and looks up the matching nomenclature record. On a match it loads the
    ''' record into the shared state, then prefills the carico article. The confezionamento block
    ''' after the outer If reads whatever info_nomeclatore holds at that point, so it runs even when
    ''' the prompt returned an empty string.
    ''' </summary>
    Private Sub carica_nomeclatore_f1()
        ' InputBox returns an empty string both when the user cancels and when the box is left
        ' blank, so either way the lookup is skipped.
        Dim risultato As String = InputBox("Inserisci codice", "Nomeclatore", "")
        If risultato <> "" Then
            ' The form and the nomenclature id and code are reset before the lookup, so a miss
            ' leaves no id or code from the previous nomenclature in place.
            azzera_variabili()
            azzera_campi()
            info_nomeclatore.id_nomeclatore = 0
            info_nomeclatore.codice = ""

            Dim selezionato As New tabella_nomeclatore_magazzino
            Dim manager_nomeclatore As New manager_tabella_nomeclatore_magazzino(stringa_di_connesione)
            selezionato.codice = risultato
            ' The search is keyed on the typed code through cerca_percodice. The result of
            ' dettagli_record replaces selezionato and is tested for Nothing below.
            selezionato.cerca_percodice = True
            selezionato = manager_nomeclatore.dettagli_record(selezionato)

            If Not IsNothing(selezionato) Then
                ' Button14 and Button15 are toggled as an exclusive pair. A nomenclature with
                ' carico set enables only Button15, and any other enables only Button14.
                If selezionato.carico Then
                    Button14.Enabled = False
                    Button15.Enabled = True
                Else
                    Button14.Enabled = True
                    Button15.Enabled = False
                End If
                cmbnomeclatore.Text = selezionato.descrizione
                ' From here on info_nomeclatore is the looked-up record itself. Timer1_Tick,
                ' txtcomm_KeyDown and the confezionamento check below read its carico, opz_ and
                ' confezionamento flags.
                info_nomeclatore = selezionato
                suggerisci_contatore_generale(selezionato.id_nomeclatore)
                ' Both sides get the same fk_nomeclatore. ToolStripButton1_Click later reads these
                ' fields to suggest the counter again after copying a movement.
                info_magazzino_scarico.fk_nomeclatore = info_nomeclatore.id_nomeclatore
                info_magazzino_carico.fk_nomeclatore = info_nomeclatore.id_nomeclatore
                txtnote.Text = info_nomeclatore.annotazioni

                abilita_campi()

                ' The destination article is prefilled only when the record has
                ' fk_articolo_destinazione above zero and is a carico nomenclature. The article's
                ' fields go into info_magazzino_carico and are shown in the three carico controls.
                If info_nomeclatore.fk_articolo_destinazione > 0 And info_nomeclatore.carico Then
                    Dim manager_articoli As New manager_tabella_articoli(stringa_di_connesione)
                    Dim articolo_selezionato As New tabella_articoli
                    articolo_selezionato.id_prodotto = info_nomeclatore.fk_articolo_destinazione
                    articolo_selezionato = manager_articoli.dettagli_record(articolo_selezionato)

                    ' Copies the same fields as the block in the confezionamento branch, so a
                    ' field added to one block should be added to the other. Two source names
                    ' differ from their targets: estratto_a_freddo feeds estratto_freddo and
                    ' fkregistro feeds fk_registro.
                    With info_magazzino_carico
                        .fk_articolo = articolo_selezionato.id_prodotto
                        .descrizione_articolo = articolo_selezionato.descrizione
                        .um = articolo_selezionato.descrizione_um

                        .fk_categoria_sian = articolo_selezionato.fk_categoria_sian

                        .fk_origine_sian = articolo_selezionato.fk_origine_sian
                        .descrizione_origine_specifica_sian = articolo_selezionato.descrizione_origine_specifica_sian
                        .prima_spremitura = articolo_selezionato.prima_spremitura
                        .estratto_freddo = articolo_selezionato.estratto_a_freddo
                        .biologico = articolo_selezionato.biologico
                        .fk_cultivar = articolo_selezionato.fk_cultivar
                        .conto_terzi = articolo_selezionato.conto_terzi
                        .in_conversione = articolo_selezionato.in_conversione
                        .fk_registro = articolo_selezionato.fkregistro

                    End With
                    cmbartcarico.Text = articolo_selezionato.descrizione
                    txtvarietacarico.Text = articolo_selezionato.descrizione_cultivar
                    cmbumcarico.Text = articolo_selezionato.descrizione_um
                End If
            Else
                ' On a miss the display and the note are cleared and the id and code are zeroed
                ' again before the warning appears.
                cmbnomeclatore.Text = ""
                info_nomeclatore.id_nomeclatore = 0
                info_nomeclatore.codice = ""
                txtnote.Text = ""
                MsgBox("Codice non trovato", MsgBoxStyle.Exclamation, "Errore")
            End If
        End If
        ' For packaging nomenclatures the user picks the article from view_lista_prodotti_sian,
        ' shown modally. Only an OK result changes anything.
        If info_nomeclatore.confezionamento Then
            Dim scelta_articolo As New view_lista_prodotti_sian
            If scelta_articolo.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim manager_articoli As New manager_tabella_articoli(stringa_di_connesione)
                Dim articolo_selezionato As New tabella_articoli
                ' The article id is read from column 0 of the picker grid at its current row, so
                ' that column must hold id_prodotto and a cell must be current when the dialog
                ' returns OK.
                articolo_selezionato.id_prodotto = scelta_articolo.dtgrid.Item(0, scelta_articolo.dtgrid.CurrentCell.RowIndex).Value
                articolo_selezionato = manager_articoli.dettagli_record(articolo_selezionato)

                ' The code restricts which articles can be picked. Code "L7" rejects an article
                ' whose sian flag is True, code "L" rejects one whose flag is False, and other
                ' codes accept either. For example, code "L" with a sian False article is refused.
                ' A refusal exits before info_magazzino_carico is touched, which also skips the
                ' final focus call.
                If info_nomeclatore.codice = "L7" And articolo_selezionato.sian = True Then

                    MsgBox("Articolo incompatibile", MsgBoxStyle.Critical, "DrateZo")
                    articolo_selezionato = Nothing
                    Exit Sub
                End If
                If info_nomeclatore.codice = "L" And articolo_selezionato.sian = False Then
                    MsgBox("Articolo incompatibile", MsgBoxStyle.Critical, "DrateZo")
                    articolo_selezionato = Nothing
                    Exit Sub
                End If

                ' Same copy as the destination article block above. When both blocks apply, the
                ' picked article overwrites the destination article.
                With info_magazzino_carico
                    .fk_articolo = articolo_selezionato.id_prodotto
                    .descrizione_articolo = articolo_selezionato.descrizione
                    .um = articolo_selezionato.descrizione_um

                    .fk_categoria_sian = articolo_selezionato.fk_categoria_sian

                    .fk_origine_sian = articolo_selezionato.fk_origine_sian
                    .descrizione_origine_specifica_sian = articolo_selezionato.descrizione_origine_specifica_sian
                    .prima_spremitura = articolo_selezionato.prima_spremitura
                    .estratto_freddo = articolo_selezionato.estratto_a_freddo
                    .biologico = articolo_selezionato.biologico
                    .fk_cultivar = articolo_selezionato.fk_cultivar
                    .conto_terzi = articolo_selezionato.conto_terzi
                    .in_conversione = articolo_selezionato.in_conversione
                    .fk_registro = articolo_selezionato.fkregistro

                End With
                cmbartcarico.Text = articolo_selezionato.descrizione
                txtvarietacarico.Text = articolo_selezionato.descrizione_cultivar
                cmbumcarico.Text = articolo_selezionato.descrizione_um


            End If

        End If
        ' Focus returns to the nomenclature combo on every path except the two incompatibility
        ' exits.
        cmbnomeclatore.Focus()
    End Sub
    ''' <summary>
    ''' Gives mouse access to the same date routine that F1 opens on txtdocumento.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        data_documentoF3()
    End Sub

    ''' <summary>
    ''' GotFocus and LostFocus handlers work in pairs. The field is Bisque while it has focus and
    ''' WhiteSmoke afterwards. The date, number, note and price fields go back to White instead.
    ''' </summary>
    Private Sub cmbnomeclatore_GotFocus(sender As Object, e As System.EventArgs) Handles cmbnomeclatore.GotFocus
        cmbnomeclatore.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' Enter moves on to txtnopcaus, and F1 opens the code prompt in carica_nomeclatore_f1.
    ''' </summary>
    Private Sub cmbnomeclatore_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbnomeclatore.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtnopcaus.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            carica_nomeclatore_f1()
        End If
    End Sub

    Private Sub cmbnomeclatore_LostFocus(sender As Object, e As System.EventArgs) Handles cmbnomeclatore.LostFocus
        cmbnomeclatore.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub cmbnomeclatore_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbnomeclatore.TextChanged

    End Sub

    Private Sub txtdatadocumento_GotFocus(sender As Object, e As System.EventArgs) Handles txtdatadocumento.GotFocus
        txtdatadocumento.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' Document date chain: Enter goes from txtdatadocumento to txtnum, and from txtnum to
    ''' txttipodoc. F1 opens data_documentoF3, as LinkLabel1 does.
    ''' </summary>
    Private Sub txtdatadocumento_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtdatadocumento.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtnum.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            data_documentoF3()
        End If
    End Sub

    Private Sub txtdatadocumento_LostFocus(sender As Object, e As System.EventArgs) Handles txtdatadocumento.LostFocus
        txtdatadocumento.BackColor = Color.White
    End Sub

    Private Sub txtdatadocumento_MaskInputRejected(sender As System.Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtdatadocumento.MaskInputRejected

    End Sub
    
    Private Sub txtnum_GotFocus(sender As Object, e As System.EventArgs) Handles txtnum.GotFocus
        txtnum.BackColor = Color.Bisque
    End Sub


    Private Sub txtnum_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtnum.KeyDown
        If e.KeyCode = Keys.Enter Then
            txttipodoc.Focus()
        End If
    End Sub

    Private Sub txtcercaanagrafica_GotFocus(sender As Object, e As System.EventArgs) Handles txtcercaanagrafica.GotFocus
        txtcercaanagrafica.BackColor = Color.Bisque

    End Sub

    ''' <summary>
    ''' Enter moves on to txtdsfd, and F1 opens the registry search carica_anagraficaf4.
    ''' </summary>
    Private Sub txtcercaanagrafica_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtcercaanagrafica.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtdsfd.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            carica_anagraficaf4()
        End If

    End Sub

    Private Sub txtcercaanagrafica_Layout(sender As Object, e As System.Windows.Forms.LayoutEventArgs) Handles txtcercaanagrafica.Layout

    End Sub

    Private Sub txtcercaanagrafica_LostFocus(sender As Object, e As System.EventArgs) Handles txtcercaanagrafica.LostFocus
        txtcercaanagrafica.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtcercaanagrafica_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtcercaanagrafica.TextChanged

    End Sub
    Private Sub txtnote_GotFocus(sender As Object, e As System.EventArgs) Handles txtnote.GotFocus
        txtnote.BackColor = Color.Bisque
    End Sub

    Private Sub txtnote_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtnote.KeyDown
    End Sub

    Private Sub txtrecscarico_GotFocus(sender As Object, e As System.EventArgs) Handles txtrecscarico.GotFocus
        txtrecscarico.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' Scarico container chain: Enter goes from txtrecscarico to txtlottoscar and then to
    ''' txtimballoscar. F1 opens cercarecipienti_scaricof5 here and cercalottoconf_scaricoF6 on the
    ''' lot field.
    ''' </summary>
    Private Sub txtrecscarico_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtrecscarico.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtlottoscar.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            cercarecipienti_scaricof5()

        End If
    End Sub

    Private Sub txtrecscarico_LostFocus(sender As Object, e As System.EventArgs) Handles txtrecscarico.LostFocus
        txtrecscarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtrecscarico_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtrecscarico.TextChanged

    End Sub

    Private Sub txtlottoscar_GotFocus(sender As Object, e As System.EventArgs) Handles txtlottoscar.GotFocus
        txtlottoscar.BackColor = Color.Bisque
    End Sub

    Private Sub txtlottoscar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtlottoscar.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtimballoscar.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            cercalottoconf_scaricoF6()
        End If


    End Sub

    Private Sub txtlottoscar_LostFocus(sender As Object, e As System.EventArgs) Handles txtlottoscar.LostFocus
        txtlottoscar.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub cmbartscarico_GotFocus(sender As Object, e As System.EventArgs) Handles cmbartscarico.GotFocus
        cmbartscarico.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' Scarico article chain: Enter goes from cmbartscarico to txtannatascarico and then to
    ''' txtqtascarico. F1 opens cercaprodotto__sacricoF7 and cercaannata_sacricoF8 on the two
    ''' fields.
    ''' </summary>
    Private Sub cmbartscarico_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbartscarico.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtannatascarico.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            cercaprodotto__sacricoF7()
        End If

    End Sub

    Private Sub txtannatascarico_GotFocus(sender As Object, e As System.EventArgs) Handles txtannatascarico.GotFocus
        txtannatascarico.BackColor = Color.Bisque
    End Sub

    Private Sub txtannatascarico_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtannatascarico.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtqtascarico.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            cercaannata_sacricoF8()
        End If

    End Sub

    Private Sub txtannatascarico_LostFocus(sender As Object, e As System.EventArgs) Handles txtannatascarico.LostFocus
        txtannatascarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtannatascarico_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtannatascarico.TextChanged

    End Sub

    Private Sub txtreccarico_GotFocus(sender As Object, e As System.EventArgs) Handles txtreccarico.GotFocus
        txtreccarico.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' Carico container chain, mirroring the scarico one: Enter goes from txtreccarico to
    ''' txtlottocar and then to txtimbcar. F1 opens cercarecipienti_caricoF9 and
    ''' cercalottoconf_caricoF10.
    ''' </summary>
    Private Sub txtreccarico_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtreccarico.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtlottocar.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            cercarecipienti_caricoF9()
        End If
    End Sub

    Private Sub txtreccarico_LostFocus(sender As Object, e As System.EventArgs) Handles txtreccarico.LostFocus
        txtreccarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtreccarico_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtreccarico.TextChanged

    End Sub

    Private Sub txtlottocar_GotFocus(sender As Object, e As System.EventArgs) Handles txtlottocar.GotFocus
        txtlottocar.BackColor = Color.Bisque
    End Sub

    Private Sub txtlottocar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtlottocar.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtimbcar.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            cercalottoconf_caricoF10()

        End If

    End Sub

    Private Sub txtlottocar_LostFocus(sender As Object, e As System.EventArgs) Handles txtlottocar.LostFocus
        txtlottocar.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtlottocar_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtlottocar.TextChanged

    End Sub

    Private Sub cmbartcarico_GotFocus(sender As Object, e As System.EventArgs) Handles cmbartcarico.GotFocus
        cmbartcarico.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' Carico article chain: Enter goes from cmbartcarico to txtannatacarico and then to
    ''' txtqtacarico. F1 opens cercaarticolo_caricoF11 and cercaannata_caricoF12.
    ''' </summary>
    Private Sub cmbartcarico_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbartcarico.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtannatacarico.Focus()

        End If
        If e.KeyCode = Keys.F1 Then
            cercaarticolo_caricoF11()
        End If

    End Sub

    Private Sub cmbartcarico_LostFocus(sender As Object, e As System.EventArgs) Handles cmbartcarico.LostFocus
        cmbartcarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub cmbartcarico_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbartcarico.TextChanged

    End Sub

    Private Sub txtannatacarico_GotFocus(sender As Object, e As System.EventArgs) Handles txtannatacarico.GotFocus
        txtannatacarico.BackColor = Color.Bisque
    End Sub

    Private Sub txtannatacarico_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtannatacarico.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtqtacarico.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            cercaannata_caricoF12()
        End If
    End Sub

    Private Sub txtannatacarico_LostFocus(sender As Object, e As System.EventArgs) Handles txtannatacarico.LostFocus
        txtannatacarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtannatacarico_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtannatacarico.TextChanged

    End Sub
    Private Sub cmbmagazzino_GotFocus(sender As Object, e As System.EventArgs) Handles cmbmagazzino.GotFocus
        cmbmagazzino.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' Warehouse chain: Enter goes from cmbmagazzino to txtmagdest and then to txtcercaanagrafica.
    ''' F1 opens caricamagctrl here. On txtmagdest, F1 opens caricamagdest, the same routine
    ''' btnaggmagdest runs.
    ''' </summary>
    Private Sub cmbmagazzino_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbmagazzino.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtmagdest.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            caricamagctrl()
        End If

    End Sub

    Private Sub cmbmagazzino_LostFocus(sender As Object, e As System.EventArgs) Handles cmbmagazzino.LostFocus
        cmbmagazzino.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub cmbmagazzino_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbmagazzino.TextChanged

    End Sub

    Private Sub txtnote_LostFocus(sender As Object, e As System.EventArgs) Handles txtnote.LostFocus
        txtnote.BackColor = Color.White
    End Sub

    Private Sub txtnote_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtnote.TextChanged

    End Sub

    
    ''' <summary>
    ''' Moves focus into the first field of the active section once. The section comes from
    ''' picscarico and piccarico: only picscarico visible selects scarico, only piccarico visible
    ''' selects carico, both visible always selects txtrecscarico, and neither moves nothing. Inside
    ''' a section every true opz_ flag calls Focus in turn, so the last one wins. With
    ''' opz_recipiente and opz_lotti true and opz_prod false, focus ends on the lot field.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        If picscarico.Visible = True And piccarico.Visible = False Then
            If info_nomeclatore.opz_recipiente Then
                txtrecscarico.Focus()
            End If
            If info_nomeclatore.opz_lotti Then
                txtlottoscar.Focus()
            End If
            If info_nomeclatore.opz_prod Then
                cmbartscarico.Focus()
            End If
        End If
        If picscarico.Visible = False And piccarico.Visible = True Then
            If info_nomeclatore.opz_recipiente Then
                txtreccarico.Focus()
            End If
            If info_nomeclatore.opz_lotti Then
                txtlottocar.Focus()
            End If
            If info_nomeclatore.opz_prod Then
                cmbartcarico.Focus()
            End If

        End If
        If picscarico.Visible = True And piccarico.Visible = True Then
            txtrecscarico.Focus()
        End If
        ' The timer switches itself off, so each time it is enabled elsewhere it runs exactly one
        ' tick.
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' One-shot tick that returns focus to the nomenclature combo, then stops the timer.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        cmbnomeclatore.Focus()
        Timer2.Enabled = False
    End Sub

    Private Sub cmbartscarico_LostFocus(sender As Object, e As System.EventArgs) Handles cmbartscarico.LostFocus
        cmbartscarico.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub cmbartscarico_TextChanged(sender As System.Object, e As System.EventArgs) Handles cmbartscarico.TextChanged

    End Sub

    ''' <summary>
    ''' Button5 opens the same client lookup as F1 on txtcomm.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        carica_anagrafica_committente()

    End Sub

    Private Sub txtcomm_GotFocus(sender As Object, e As System.EventArgs) Handles txtcomm.GotFocus
        txtcomm.BackColor = Color.Bisque
    End Sub

    ''' <summary>
    ''' The focus move runs on every key press, not only on Enter, and comes before the F1 check.
    ''' Within a section the precedence is the same as in Timer1_Tick. It differs in two cases: when
    ''' neither section is visible, and when both are, focus goes to txtreccarico, while Timer1_Tick
    ''' picks txtrecscarico when both are visible.
    ''' </summary>
    Private Sub txtcomm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtcomm.KeyDown
        If piccarico.Visible = False And picscarico.Visible = False Then
            txtreccarico.Focus()
        End If
        If piccarico.Visible = True And picscarico.Visible = False Then
            If info_nomeclatore.opz_recipiente Then
                txtreccarico.Focus()
            End If
            If info_nomeclatore.opz_lotti Then
                txtlottocar.Focus()
            End If
            If info_nomeclatore.opz_prod Then
                cmbartcarico.Focus()
            End If
        End If
        If piccarico.Visible = False And picscarico.Visible = True Then
            If info_nomeclatore.opz_recipiente Then
                txtrecscarico.Focus()
            End If
            If info_nomeclatore.opz_lotti Then
                txtlottoscar.Focus()
            End If
            If info_nomeclatore.opz_prod Then
                cmbartscarico.Focus()
            End If

        End If
        If piccarico.Visible = True And picscarico.Visible = True Then
            txtreccarico.Focus()
        End If

        If e.KeyCode = Keys.F1 Then
            carica_anagrafica_committente()
        End If
    End Sub


    Private Sub txtcomm_LostFocus(sender As Object, e As System.EventArgs) Handles txtcomm.LostFocus
        txtcomm.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtcomm_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtcomm.TextChanged
    End Sub

    ''' <summary>
    ''' Opens the registry form non-modally. Any exception raised while creating or showing it is
    ''' swallowed without a message.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Try
            Dim vista As New view_anagrafica
            vista.Show()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The whole date is selected on entry, so typing replaces it instead of inserting into the
    ''' mask.
    ''' </summary>
    Private Sub txtdtop_GotFocus(sender As Object, e As System.EventArgs) Handles txtdtop.GotFocus
        txtdtop.SelectionStart = 0
        txtdtop.SelectionLength = txtdtop.TextLength
        txtdtop.BackColor = Color.Bisque

    End Sub

    ''' <summary>
    ''' Enter moves on to txtorario, and F1 opens data_operazioneF2.
    ''' </summary>
    Private Sub txtdtop_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtdtop.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtorario.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            data_operazioneF2()
        End If
    End Sub

    Private Sub txtdtop_LostFocus(sender As Object, e As System.EventArgs) Handles txtdtop.LostFocus
        txtdtop.BackColor = Color.White
    End Sub

    Private Sub txtdtop_MaskInputRejected(sender As System.Object, e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles txtdtop.MaskInputRejected

    End Sub

    Private Sub txtnum_LostFocus(sender As Object, e As System.EventArgs) Handles txtnum.LostFocus
        txtnum.BackColor = Color.White
    End Sub

    Private Sub txtnum_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtnum.TextChanged

    End Sub


    Private Sub txtmagdest_GotFocus(sender As Object, e As System.EventArgs) Handles txtmagdest.GotFocus
        txtmagdest.BackColor = Color.Bisque
    End Sub

    Private Sub txtmagdest_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtmagdest.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtcercaanagrafica.Focus()
        End If
        If e.KeyCode = Keys.F1 Then
            caricamagdest()
        End If
    End Sub

    Private Sub txtmagdest_LostFocus(sender As Object, e As System.EventArgs) Handles txtmagdest.LostFocus
        txtmagdest.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub txtmagdest_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtmagdest.TextChanged

    End Sub

    Private Sub btnaggmagdest_Click(sender As System.Object, e As System.EventArgs) Handles btnaggmagdest.Click
        caricamagdest()
    End Sub

    ''' <summary>
    ''' Loads the last movement number for the fiscal year in My.Settings.anno_esercizio_incorso and
    ''' passes False to carica_copia_ultimo_movimento_totale. It then locks the nomenclature and
    ''' warehouse selectors and sets nuovo_carico and nuovo_scarico to False. Any error appears in a
    ''' message box, and the lock steps after the failing call are skipped.
    ''' </summary>
    Private Sub btnultimaop_Click(sender As System.Object, e As System.EventArgs) Handles btnultimaop.Click
        Try
            Dim ultima_operazione As Integer
            Dim manager_ultimaoperazione As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
            ultima_operazione = manager_ultimaoperazione.ultimo_numero_id_da_magazzino1(My.Settings.anno_esercizio_incorso)

            carica_copia_ultimo_movimento_totale(ultima_operazione, My.Settings.anno_esercizio_incorso, False)
            cmbnomeclatore.Enabled = False
            btnaggnomeclatore.Enabled = False
            cmbmagazzino.Enabled = False
            btnaggmag.Enabled = False
            LinkLabel2.Enabled = False
            btnaggmag.Enabled = False
            btncercanom.Enabled = False
            LinkLabel3.Enabled = False
            nuovo_carico = False
            nuovo_scarico = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore")

        End Try

    End Sub

    ''' <summary>
    ''' Clears only the scarico lot and article: fk_lotto_confezionato and fk_articolo go to zero
    ''' and the matching controls are emptied. The container and its lot string are kept.
    ''' </summary>
    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        info_magazzino_scarico.fk_lotto_confezionato = 0
        info_magazzino_scarico.fk_articolo = 0
        txtlottoscar.Text = ""
        cmbartscarico.Text = ""

        txtvarietascarico.Text = ""
        txtannatascarico.Text = ""
        txtgiac.Text = ""
        txtqtascarico.Text = ""
        cmbumscarico.Text = ""

    End Sub

    ''' <summary>
    ''' Clears the scarico container: fk_recipiente, fk_articolo, lottorecipiente and
    ''' solorecperconfezionamento are reset. Unlike Button7, the packaged lot id and txtlottoscar
    ''' are kept.
    ''' </summary>
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        info_magazzino_scarico.fk_recipiente = 0
        info_magazzino_scarico.fk_articolo = 0
        info_magazzino_scarico.lottorecipiente = ""
        cmbartscarico.Text = ""

        txtvarietascarico.Text = ""
        txtannatascarico.Text = ""
        txtrecscarico.Text = ""
        txtgiac.Text = ""
        txtqtascarico.Text = ""
        cmbumscarico.Text = ""
        solorecperconfezionamento = ""
    End Sub
    ''' <summary>
    ''' Carico counterpart of Button8. It resets the container, the article and lottorecipiente and
    ''' empties their controls. txtlottocar is not touched.
    ''' </summary>
    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        info_magazzino_carico.fk_recipiente = 0
        info_magazzino_carico.fk_articolo = 0
        info_magazzino_carico.lottorecipiente = ""
        txtgiaccarico.Text = ""
        txtreccarico.Text = ""
        cmbartcarico.Text = ""
        txtvarietacarico.Text = ""
        txtdisp.Text = ""
        txtannatacarico.Text = ""
        txtreccarico.Text = ""
    End Sub
    ''' <summary>
    ''' Copies the last movement of the current year as a template, passing True as the third
    ''' argument. It then sets id_magazzino and fk_testata_documento to zero on both sides, so
    ''' neither side refers to the copied rows, and sets both nuovo_ flags to True. Unlike
    ''' btnultimaop_Click, there is no Try here, so errors propagate.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Dim ultima_operazione As Integer
        Dim manager_ultimaoperazione As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        ultima_operazione = manager_ultimaoperazione.ultimo_numero_id_da_magazzino1(My.Settings.anno_esercizio_incorso)

        carica_copia_ultimo_movimento_totale(ultima_operazione, My.Settings.anno_esercizio_incorso, True)
        nuovo_carico = True
        nuovo_scarico = True
        info_magazzino_carico.id_magazzino = 0
        info_magazzino_carico.anno = My.Settings.anno_esercizio_incorso
        info_magazzino_carico.fk_testata_documento = 0
        info_magazzino_scarico.id_magazzino = 0
        info_magazzino_scarico.anno = My.Settings.anno_esercizio_incorso
        info_magazzino_scarico.fk_testata_documento = 0
        txtnopcaus.Text = ""
        ' The test means "nonzero". A fk_nomeclatore of 5 or of -2 suggests the counter, and 0
        ' skips it. When both sides carry a nomenclature, suggerisci_contatore_generale runs twice
        ' and the scarico call comes last.
        If info_magazzino_carico.fk_nomeclatore > 0 Or info_magazzino_carico.fk_nomeclatore < 0 Then
            suggerisci_contatore_generale(info_magazzino_carico.fk_nomeclatore)
        End If
        If info_magazzino_scarico.fk_nomeclatore > 0 Or info_magazzino_scarico.fk_nomeclatore < 0 Then
            suggerisci_contatore_generale(info_magazzino_scarico.fk_nomeclatore)
        End If

        ' Re-enables LinkLabel2, which btnultimaop_Click disables.
        LinkLabel2.Enabled = True
    End Sub

    ''' <summary>
    ''' Runs only when ultimo_id_anagrafica is above zero. It loads that registry record, writes its
    ''' id, name and code into both the carico and scarico records, and sets the three document
    ''' checkboxes from its flags. Errors are swallowed, and focus returns to txtcercaanagrafica
    ''' either way.
    ''' </summary>
    Private Sub btnuidanag_Click(sender As System.Object, e As System.EventArgs) Handles btnuidanag.Click
        Try
            If ultimo_id_anagrafica > 0 Then
                Dim manager_anagrafica As New manager_tabella_anagrafica(stringa_di_connesione)
                Dim anagraficanuova As New tabella_anagrafica
                anagraficanuova.id_anagrafica = ultimo_id_anagrafica
                anagraficanuova = manager_anagrafica.dettagli_record(anagraficanuova)
                info_magazzino_carico.fk_anagrafica = anagraficanuova.id_anagrafica
                info_magazzino_scarico.fk_anagrafica = anagraficanuova.id_anagrafica
                info_magazzino_carico.denominazione_anagrafica = anagraficanuova.denominazione
                info_magazzino_scarico.denominazione_anagrafica = anagraficanuova.denominazione
                info_magazzino_carico.codice_anagrafica = anagraficanuova.codice
                info_magazzino_scarico.codice_anagrafica = anagraficanuova.codice
                txtcercaanagrafica.Text = anagraficanuova.denominazione
                CHKAUTFT.Checked = anagraficanuova.autofattura
                chkricvpag.Checked = anagraficanuova.ricevuta_fiscale
                chkfattura.Checked = anagraficanuova.emette_fattura
            End If
        Catch ex As Exception

        End Try
        txtcercaanagrafica.Focus()
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        Dim danea As New view_scarica_fattura_danea
        danea.Show()
    End Sub

    Private Sub txtprezzo_GotFocus(sender As Object, e As System.EventArgs) Handles txtprezzo.GotFocus
        txtprezzo.BackColor = Color.Bisque

    End Sub

    ''' <summary>
    ''' Enter moves from the price to the warehouse combo, where the warehouse chain starts.
    ''' </summary>
    Private Sub txtprezzo_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtprezzo.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbmagazzino.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A typed dot is turned into a comma as the key is pressed, so the price text always uses a
    ''' comma as the decimal separator.
    ''' </summary>
    Private Sub txtprezzo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtprezzo.KeyPress
        If e.KeyChar = "." Then
            e.KeyChar = ","
        End If

    End Sub

    Private Sub txtprezzo_LostFocus(sender As Object, e As System.EventArgs) Handles txtprezzo.LostFocus
        txtprezzo.BackColor = Color.White

    End Sub

    Private Sub txtprezzo_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtprezzo.TextChanged

    End Sub

    ''' <summary>
    ''' Shows the address of the registry entry only when exactly one side has one. With scarico 12
    ''' and carico 0, record 12 is shown. When both sides hold a registry id, or neither does,
    ''' idanag stays 0 and no box appears.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Dim idanag As Integer
        If info_magazzino_scarico.fk_anagrafica > 0 And info_magazzino_carico.fk_anagrafica = 0 Then
            idanag = info_magazzino_scarico.fk_anagrafica
        End If
        If info_magazzino_scarico.fk_anagrafica = 0 And info_magazzino_carico.fk_anagrafica > 0 Then
            idanag = info_magazzino_carico.fk_anagrafica
        End If
        If idanag > 0 Then
            Dim dettaglioanag As New tabella_anagrafica
            Dim manageranag As New manager_tabella_anagrafica(stringa_di_connesione)
            dettaglioanag.id_anagrafica = idanag
            dettaglioanag = manageranag.dettagli_record(dettaglioanag)
            ' The message lists the name, the address, and the postal code, city and province on
            ' three lines.
            MsgBox(dettaglioanag.denominazione & vbCrLf & dettaglioanag.indirizzo & vbCrLf & dettaglioanag.cap & " " & dettaglioanag.citta & " " & dettaglioanag.prov, MsgBoxStyle.Information, "Info")
        End If

    End Sub
End Class
