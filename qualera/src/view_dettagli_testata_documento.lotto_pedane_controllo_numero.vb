' Handles part of a document-header form: periods typed in two pallet fields become commas, a lot
' is created for the selected grid row, a pallet type is picked from a lookup dialog, and the
' document number is checked for reuse. The lot and pallet handlers read the current row of
' DataGridView1, write results into fixed column indexes (3, 4, 47, 48) and then call salva_rigo
' to persist that row. The lot creation and number check build records from the header text boxes
' and the shared info_testata and info_tipodoc objects, and pass them to tc manager classes opened
' with stringa_di_connesione.
Imports System.Windows.Forms
Imports tc = ixtelio

Partial Public Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replacing the key character before the box receives it means a decimal typed with either the
    ''' period or the comma key ends up with a comma.
    ''' </summary>
    Private Sub txtpedanedate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpedanedate.KeyPress
        'se premo il punto lo trasformo in una virgola
        If (CType(e.KeyChar, String)) = "." Then
            e.KeyChar = CType(",", Char)
        End If
    End Sub

    Private Sub txtpedanedate_TextChanged(sender As Object, e As EventArgs) Handles txtpedanedate.TextChanged

    End Sub

    ''' <summary>
    ''' Same period-to-comma swap as txtpedanedate_KeyPress, for txtpedanerese.
    ''' </summary>
    Private Sub txtpedanerese_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpedanerese.KeyPress
        'se premo il punto lo trasformo in una virgola
        If (CType(e.KeyChar, String)) = "." Then
            e.KeyChar = CType(",", Char)
        End If
    End Sub

    Private Sub txtpedanerese_TextChanged(sender As Object, e As EventArgs) Handles txtpedanerese.TextChanged

    End Sub


    Private Sub SalvaLottoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalvaLottoToolStripMenuItem.Click
        Dim stringa_lotto As String = ""
        'richiedo il numero di lotto e lo tento di inserire
        If IsNumeric(DataGridView1.Item(11, DataGridView1.CurrentCell.RowIndex).Value) = False Then
            DataGridView1.Item(11, DataGridView1.CurrentCell.RowIndex).Value = 0
        End If
        If DataGridView1.Item(11, DataGridView1.CurrentCell.RowIndex).Value = 0 Then
            MsgBox("Specificare prima l'articolo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' InputBox returns an empty string both on Cancel and on blank input, so either case
        ' reaches Exit Sub with nothing changed.
        stringa_lotto = InputBox("Assegna nuovo lotto", "DrateZo")
        If stringa_lotto <> "" Then
            Dim nuovo_lotto As New tc.tabella_lotti
            Dim manager_lotto As New tc.manager_tabella_lotti(stringa_di_connesione)
            Dim dettagli_lotto As New tc.tabella_lotti
            Dim risultato As New tc.tabella_lotti
            'PRIMA DI INSERIRE IL LOTTO CONTROLLO SE GIA ESISTE E LO TORNO
            risultato = manager_lotto.dettagli_record_per_codice_lotto(stringa_lotto)
            If IsNothing(risultato) = False Then
                MsgBox("Attenzione il lotto inserito è già presente", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If
            With nuovo_lotto
                ' The new id comes from contatore_record for the fiscal year held in settings.
                .id_lotto = manager_lotto.contatore_record(My.Settings.anno_esercizio_incorso)
                ' The index key joins id and year as text and converts back, e.g. id 7 with year
                ' setting 25 gives "725", stored as 725.
                .id_lotto_indice = CType(.id_lotto & My.Settings.anno_esercizio_incorso, Integer)
                .anno = My.Settings.anno_esercizio_incorso
                .codice_lotto = stringa_lotto
                .data_creazione = CType(txtdtop.Text, Date)
                .fk_fornitore = info_testata.fk_anagrafica
                .fk_articolo = CType(DataGridView1.Item(11, DataGridView1.CurrentCell.RowIndex).Value, Integer)
                .data_documento = txtdatadocumento.Text
                .numero_documento = txtnum.Text
                ' A letter suffix is appended to the number, e.g. number 45 with letter "B" gives
                ' "45/B".
                If txtlettera.Text <> "" Then
                    .numero_documento = .numero_documento & "/" & txtlettera.Text
                End If
            End With
            ' On success the row gets the lot index in column 4 and the code in column 3; on
            ' failure both are cleared to 0 and "" so the row never keeps an earlier lot.
            If manager_lotto.inserimento_record(nuovo_lotto) = True Then
                DataGridView1.Item(4, DataGridView1.CurrentCell.RowIndex).Value = nuovo_lotto.id_lotto_indice
                DataGridView1.Item(3, DataGridView1.CurrentCell.RowIndex).Value = nuovo_lotto.codice_lotto
            Else
                DataGridView1.Item(4, DataGridView1.CurrentCell.RowIndex).Value = 0
                DataGridView1.Item(3, DataGridView1.CurrentCell.RowIndex).Value = ""
            End If
            ' The row is saved whichever way the insert went.
            salva_rigo()
            nuovo_lotto = Nothing
            manager_lotto = Nothing
        Else
            Exit Sub
        End If
    End Sub

    Private Sub CreaNuovoLottoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreaNuovoLottoToolStripMenuItem.Click
        ' The lot dialog opens with three zero arguments and nothing it returns is copied back
        ' into the grid.
        Dim nuovo_lotto As New view_lotti(0, 0, 0)
        nuovo_lotto.ShowDialog()
    End Sub

    Private Sub CreaNuovoImballoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreaNuovoImballoToolStripMenuItem.Click
        Dim nuovo_imballo As New view_imballo
        nuovo_imballo.ShowDialog()
    End Sub

    Private Sub CreaNuovoArticoloToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreaNuovoArticoloToolStripMenuItem.Click
        Dim nuovo_articolo As New view_prodotti
        nuovo_articolo.ShowDialog()
    End Sub

    Private Sub tlstipopedane_Click(sender As Object, e As EventArgs) Handles tlstipopedane.Click
        ' When the grid cannot take focus, the last row is selected and its column 1 cell made
        ' current so the CurrentCell reads below point at that row.
        If DataGridView1.Focus = False Then
            DataGridView1.Rows(DataGridView1.Rows.Count - 1).Selected = True
            DataGridView1.CurrentCell = DataGridView1.Rows(DataGridView1.Rows.Count - 1).Cells(1)
        End If
        If DataGridView1.RowCount > 0 Then
            Dim apri_form_tabella_tipi_imballo As view_lista_tp_pedane = Nothing
            Try
                ' Validate commits any pending edit in the form before the dialog opens.
                Me.Validate()
                apri_form_tabella_tipi_imballo = New view_lista_tp_pedane
                ' On OK, columns 0 and 1 of the dialog's current row go to columns 47 and 48 of
                ' this grid's current row, which is then saved.
                If apri_form_tabella_tipi_imballo.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    DataGridView1.Item(47, DataGridView1.CurrentCell.RowIndex).Value = apri_form_tabella_tipi_imballo.dtgrid.Item(0, apri_form_tabella_tipi_imballo.dtgrid.CurrentCell.RowIndex).Value
                    DataGridView1.Item(48, DataGridView1.CurrentCell.RowIndex).Value = apri_form_tabella_tipi_imballo.dtgrid.Item(1, apri_form_tabella_tipi_imballo.dtgrid.CurrentCell.RowIndex).Value
                    salva_rigo()
                End If
                apri_form_tabella_tipi_imballo.Close()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Finally
                ' The dialog is disposed here even when reading its grid throws.
                If apri_form_tabella_tipi_imballo IsNot Nothing Then
                    apri_form_tabella_tipi_imballo.Dispose()
                End If
            End Try
        End If
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        controllo_numero_documento()
    End Sub

    ''' <summary>
    ''' Colors txtnum red when the manager reports the number as already used and white otherwise; a
    ''' non-positive number leaves the color unchanged.
    ''' </summary>
    Private Sub controllo_numero_documento()
        Try
            Dim info_testata_attuale As New tc.tabella_testata_documenti
            ' Non-numeric text becomes 0, which skips every check below.
            If IsNumeric(txtnum.Text) = True Then
                info_testata_attuale.numero_documento = txtnum.Text
            Else
                info_testata_attuale.numero_documento = 0
            End If
            If info_testata_attuale.numero_documento > 0 Then
                info_testata_attuale.lettera = txtlettera.Text
                info_testata_attuale.fk_anagrafica = info_testata.fk_anagrafica
                info_testata_attuale.anno = info_testata.anno
                info_testata_attuale.fk_tipodoc = info_testata.fk_tipodoc
                info_testata_attuale.id_testata = info_testata.id_testata
                Dim manager_testata As New tc.manager_tabella_testata_documenti(stringa_di_connesione)
                ' Both flags can be set; the passive check then runs second and its color is the
                ' one that stays.
                If info_tipodoc.attiva = True Then
                    If manager_testata.numero_fattura_gia_inserito_attive(info_testata_attuale) = True Then
                        txtnum.BackColor = Drawing.Color.Red
                    Else
                        txtnum.BackColor = Drawing.Color.White
                    End If
                End If
                If info_tipodoc.passiva = True Then
                    ' Only the passive check sends the document date along with the number.
                    info_testata_attuale.data_documento = txtdatadocumento.Text
                    If manager_testata.numero_fattura_gia_inserito_passive(info_testata_attuale) = True Then
                        txtnum.BackColor = Drawing.Color.Red
                    Else
                        txtnum.BackColor = Drawing.Color.White
                    End If
                End If
                manager_testata = Nothing
            End If
            info_testata_attuale = Nothing
        Catch ex As Exception
            ' Any error is shown in a message box and the field color stays as it was.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

End Class
