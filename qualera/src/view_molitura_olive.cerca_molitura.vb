' Loads an existing warehouse movement, picked from the view_lst_1 list dialog, into this form for
' display. The handler locks the editing controls, checks the picked row and the stored record,
' then fills the header fields and the dtgrid with related movements. The form field idnomeclatore
' picks the path: -8, -30 and -31 each tick a different checkbox on the dialog and run their own
' Select Case branch, and any other value loads nothing. Each branch reads records through
' manager_tabella_movimenti_magazzino, keeping them in the form fields infscarolive, infscarolio
' or infcarolio. Sansa and acqua totals are summed from the listed movements; in the -30 and -31
' branches the olive total is summed from grid column 6.
Imports ixtelio

Imports System.Data.Common
Imports System.Drawing.Imaging
Partial Public Class view_molitura_olive
    Inherits System.Windows.Forms.Form

     ''' <summary>
     ''' Runs when ToolStripButton2 is clicked. Everything sits inside one Try block, so a failed
     ''' lookup, a Nothing record or a bad cell conversion ends in the Catch at the bottom instead
     ''' of escaping the handler. An Exit Sub before the Select Case leaves the controls in whatever
     ''' state the earlier steps set.
     ''' </summary>
     Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try

            ' The three checks below tick the view_lst_1 checkbox that matches idnomeclatore
            ' before the dialog opens. They only ever set a box to True, so a box ticked on an
            ' earlier click is not cleared here. For any other idnomeclatore value no box is
            ' touched.
            If idnomeclatore = -8 Then
                view_lst_1.chksolomoliture.Checked = True
            End If
            If idnomeclatore = -30 Then
                view_lst_1.chksolomoliturecterzi.Checked = True
            End If
            If idnomeclatore = -31 Then
                view_lst_1.chkmolcdep.Checked = True
            End If
            ' The grid is emptied before the dialog opens. If the user cancels, the handler ends
            ' with an empty grid, and the header fields keep whatever they showed before.
            dtgrid.Rows.Clear()
            ' Only an OK result continues; Cancel skips everything below. From here on, the row of
            ' view_lst_1.dtgrid that holds the CurrentCell is the picked row read by the rest of
            ' the handler.
            If view_lst_1.ShowDialog = Windows.Forms.DialogResult.OK Then

                ' The form switches to displaying an existing record: the timer stops, the number
                ' fields become read-only, the line combo is disabled, grid column 1 (which
                ' receives True for every row added below) is hidden and four buttons are
                ' disabled. This happens before the checks on the picked row, so the form stays
                ' locked even when a check below rejects it.
                Timer1.Enabled = False
                txtnum.ReadOnly = True
                txtnmanno.ReadOnly = True
                cmblinea.Enabled = False
                dtgrid.Columns.Item(1).Visible = False
               
                Button3.Enabled = False
                Button4.Enabled = False
                Button5.Enabled = False
                Button6.Enabled = False
                ' Column 0 of the picked row carries the id later used as id_magazzino. A value of
                ' 0 is rejected with a warning, and nothing is loaded.
                If view_lst_1.dtgrid.Item(0, view_lst_1.dtgrid.CurrentCell.RowIndex).Value = 0 Then

                    MsgBox("Attenzione non puoi modificare i dati di un documento da questa videata", MsgBoxStyle.Exclamation, "Errore")
                    Exit Sub
                End If
                ' Column 5 of the picked row must not be an empty string; an empty value stops the
                ' handler with a different warning before any record is read.
                If view_lst_1.dtgrid.Item(5, view_lst_1.dtgrid.CurrentCell.RowIndex).Value = "" Then

                    MsgBox("Attenzione non puoi modificare questo tipo di movimento da questa videata", MsgBoxStyle.Exclamation, "DrateZo")

                    Exit Sub
                End If


                ' The form field nuovo is cleared only after the picked row has passed both
                ' checks, and before any record is read.
                nuovo = False

                ' Each handled idnomeclatore value has its own branch. Any other value skips
                ' loading, which leaves the form locked and the grid empty.
                Select Case idnomeclatore

                    Case -8
                        ' Sansa and acqua are locals, so they start at 0 on each click and the
                        ' totals cover only the rows of this load. data_raccolta is reused across
                        ' loop iterations and is overwritten only when a row has a readable date.
                        Dim Sansa As Double
                        Dim acqua As Double
                        Dim data_raccolta As Date
                        ' The movement is identified by two values from the picked row: column 0
                        ' as id_magazzino and column 23 as anno. dettagli_record receives this
                        ' partly filled object, and its return value replaces the variable, so
                        ' from here on the variable holds the returned record.
                        Dim manager_carico_olive As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                        Dim record_carico_olive As New tabella_movimenti_magazzino()
                        record_carico_olive.id_magazzino = view_lst_1.dtgrid.Item(0, view_lst_1.dtgrid.CurrentCell.RowIndex).Value
                        record_carico_olive.anno = view_lst_1.dtgrid.Item(23, view_lst_1.dtgrid.CurrentCell.RowIndex).Value
                        record_carico_olive = manager_carico_olive.dettagli_record(record_carico_olive)

                        ' When dettagli_record gives back Nothing, the whole branch is skipped
                        ' without a message. The grid stays empty and the header fields keep their
                        ' previous text.
                        If Not IsNothing(record_carico_olive) Then

                            ' Only movements with a carico of 0 or less are accepted here. A
                            ' positive carico makes the user start again from the outgoing
                            ' (scarico) movement.
                            If record_carico_olive.carico > 0 Then
                                MsgBox("Attenzione selezionare l'operazione dallo scarico delle olive", MsgBoxStyle.Exclamation, "DrateZo")
                                Exit Sub
                            End If

                            ' This run of identical checks rejects fk_nomeclatore values -4, -5,
                            ' -6 and -9 through -19 with the same warning, and resets the cursor
                            ' before leaving. Values outside that set pass: for example -7 and -8,
                            ' and also values beyond the range such as -3 or -20.
                            If record_carico_olive.fk_nomeclatore = -4 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_olive.fk_nomeclatore = -5 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_olive.fk_nomeclatore = -6 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_olive.fk_nomeclatore = -9 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_olive.fk_nomeclatore = -10 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_olive.fk_nomeclatore = -11 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_olive.fk_nomeclatore = -12 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_olive.fk_nomeclatore = -13 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_olive.fk_nomeclatore = -14 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_olive.fk_nomeclatore = -15 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_olive.fk_nomeclatore = -16 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_olive.fk_nomeclatore = -17 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_olive.fk_nomeclatore = -18 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_olive.fk_nomeclatore = -19 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If

                            ' Once the record passes, its line name and the names of its sansa and
                            ' acqua lines are copied into the header controls.
                            cmblinea.Text = record_carico_olive.denominazione_line
                            txtsansa.Text = record_carico_olive.denominazione_sansa_linea
                            txtacqua.Text = record_carico_olive.denominazione_acqua_linea


                            ' An empty record is prepared for the movement linked to the picked
                            ' one; a second dettagli_record call below fills it.
                            Dim record_carico_olio As New tabella_movimenti_magazzino()
                            ' The validated record is kept in the form field infscarolive, so it
                            ' outlives this handler. The With block then copies its operation
                            ' number, code, timestamp, yields and scarico into the text boxes.
                            infscarolive = record_carico_olive
                            With infscarolive
                                txtnmanno.Text = .numero_operazione
                                txtnum.Text = .cod_operazione_causale
                                ' The same data_operazione value is split into two boxes: the date
                                ' as day/month/four-digit year, and the time as 24-hour hours and
                                ' minutes.
                                txtdtop.Text = .data_operazione.ToString("dd/MM/yyyy")
                                txtora.Text = .data_operazione.ToString("HH:mm")
                                txtresa.Text = .resa_olio
                                txtresasansa.Text = .resa_sansa
                                txtresaacqua.Text = .resa_acqua
                                ' In this branch the olive quantity box shows the scarico of the
                                ' picked movement itself. The -30 and -31 branches instead sum
                                ' grid column 6.
                                txtqtaolive.Text = .scarico

                            End With


                            ' The linked movement is read using id_operazione_precedente as its id
                            ' and the same anno as the picked movement. If this lookup returns
                            ' Nothing, reading its members in the With block below raises an
                            ' exception. The Catch then reports it, after the header fields above
                            ' have already been filled.
                            record_carico_olio.id_magazzino = record_carico_olive.id_operazione_precedente
                            record_carico_olio.anno = record_carico_olive.anno
                            record_carico_olio = manager_carico_olive.dettagli_record(record_carico_olio)

                            ' The linked record goes into the form field infcarolio and supplies
                            ' the container, article, loaded quantity and annata.
                            infcarolio = record_carico_olio
                            With infcarolio
                                txtrec.Text = .descrizione_recipiente
                                txtolio.Text = .descrizione_articolo
                                ' txtqtaolio shows the carico of the linked movement, while
                                ' txtqtaolive above shows the scarico of the picked one.
                                txtqtaolio.Text = .carico
                                txtannatacar.Text = .annata
                            End With


                            ' The related movements for the picked record come from
                            ' elenco_record_produttori_molitura, and the returned list replaces
                            ' the newly created one. An empty list adds no rows and leaves both
                            ' totals at 0.
                            Dim col_carico_olive As New List(Of tabella_movimenti_magazzino)() 'stampo il caricamento delle olive
                            col_carico_olive = manager_carico_olive.elenco_record_produttori_molitura(record_carico_olive)
                            Dim descrizione_ditta As String
                            For i As Integer = 0 To col_carico_olive.Count - 1

                                ' Each row's description is built as multi-line text: the
                                ' anagrafica name, then a Fondo line and a Particella line, each
                                ' added only when its field is not empty. For a name N, fondo F
                                ' and an empty particella, the result is N, a CRLF, then Fondo: F.
                                descrizione_ditta = col_carico_olive.Item(i).denominazione_anagrafica
                                If col_carico_olive.Item(i).descrizione_fondo <> "" Then
                                    descrizione_ditta = descrizione_ditta & vbCrLf & "Fondo: " & col_carico_olive.Item(i).descrizione_fondo
                                End If
                                If col_carico_olive.Item(i).particella <> "" Then
                                    descrizione_ditta = descrizione_ditta & vbCrLf & "Particella: " & col_carico_olive.Item(i).particella
                                End If


                                ' The harvest date line is appended only when data_raccolta can be
                                ' read as a date. It is formatted as two-digit day/month/year, a
                                ' dash, then the 24-hour time; a missing or unreadable value adds
                                ' no line.
                                If IsDate(col_carico_olive.Item(i).data_raccolta) Then 'controllo che non sia null
                                    If IsDate(col_carico_olive.Item(i).data_raccolta) Then
                                        data_raccolta = CDate(col_carico_olive.Item(i).data_raccolta)
                                    End If

                                    descrizione_ditta = descrizione_ditta & vbCrLf & "Data raccolta: " & data_raccolta.ToString("dd/MM/yy") & " - " & data_raccolta.ToString("HH:mm")
                                End If

                                ' Each grid row gets 13 values in column order: id_magazzino,
                                ' True, cod_operazione_causale, data_operazione, numero_bilancia,
                                ' the built description, carico, two zeros, qta_olio, qta_sansa,
                                ' qta_acqua and anno. Column 6 therefore holds carico, which the
                                ' other branches sum for the olive total.
                                dtgrid.Rows.Add(col_carico_olive.Item(i).id_magazzino, True, col_carico_olive.Item(i).cod_operazione_causale, col_carico_olive.Item(i).data_operazione, col_carico_olive.Item(i).numero_bilancia, descrizione_ditta, col_carico_olive.Item(i).carico, 0, 0, col_carico_olive.Item(i).qta_olio, col_carico_olive.Item(i).qta_sansa, col_carico_olive.Item(i).qta_acqua, col_carico_olive.Item(i).anno)
                                ' The sansa and acqua totals are running sums over every listed
                                ' row. For example, rows with qta_sansa of 10.5 and 4 leave Sansa
                                ' at 14.5.
                                Sansa += col_carico_olive.Item(i).qta_sansa
                                acqua += col_carico_olive.Item(i).qta_acqua
                            Next
                            ' The totals are written once, after the loop. Assigning a Double to
                            ' Text converts it with the current culture's number format.
                            txtqtaacqua.Text = acqua
                            txtqtasansa.Text = Sansa


                        End If

                    ' This branch follows the -8 path with these differences: the record is kept
                    ' in infscarolio, the milling cost box shows prezzo_netto, each row also
                    ' carries fk_anagrafica, and the olive total is summed from the grid instead
                    ' of being taken from scarico.
                    Case -30
                        Dim Sansa_C As Double
                        Dim acqua_C As Double
                        ' tot_olive_c is declared outside the If block below. The summing loop
                        ' after that block therefore runs even when no record was found, and then
                        ' writes 0.
                        Dim tot_olive_c As Double
                        Dim data_raccolta As Date
                        Dim manager_car_olive_C As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                        Dim record_carico_cost As New tabella_movimenti_magazzino()

                        ' The key is the same as in the -8 branch: column 0 of the picked row as
                        ' id_magazzino and column 23 as anno.
                        record_carico_cost.id_magazzino = view_lst_1.dtgrid.Item(0, view_lst_1.dtgrid.CurrentCell.RowIndex).Value
                        record_carico_cost.anno = view_lst_1.dtgrid.Item(23, view_lst_1.dtgrid.CurrentCell.RowIndex).Value
                        record_carico_cost = manager_car_olive_C.dettagli_record(record_carico_cost)
                        If Not IsNothing(record_carico_cost) Then

                            ' As in the -8 branch, a positive carico stops the load with a warning
                            ' before the movement type is checked.
                            If record_carico_cost.carico > 0 Then
                                MsgBox("Attenzione selezionare l'operazione dallo scarico delle olive", MsgBoxStyle.Exclamation, "DrateZo")
                                Exit Sub
                            End If

                            ' The same fk_nomeclatore values are rejected as in the -8 branch (-4,
                            ' -5, -6 and -9 through -19); each shows the same warning and resets
                            ' the cursor.
                            If record_carico_cost.fk_nomeclatore = -4 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_cost.fk_nomeclatore = -5 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_cost.fk_nomeclatore = -6 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_cost.fk_nomeclatore = -9 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_cost.fk_nomeclatore = -10 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_cost.fk_nomeclatore = -11 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_cost.fk_nomeclatore = -12 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_cost.fk_nomeclatore = -13 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_cost.fk_nomeclatore = -14 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_cost.fk_nomeclatore = -15 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_cost.fk_nomeclatore = -16 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_cost.fk_nomeclatore = -17 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_cost.fk_nomeclatore = -18 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_carico_cost.fk_nomeclatore = -19 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If

                            cmblinea.Text = record_carico_cost.denominazione_line
                            txtsansa.Text = record_carico_cost.denominazione_sansa_linea
                            txtacqua.Text = record_carico_cost.denominazione_acqua_linea

                            Dim record_carico_olio_c As New tabella_movimenti_magazzino()
                            ' Here the picked record is stored in infscarolio rather than
                            ' infscarolive. Its header values are copied into the form, but
                            ' txtqtaolive is not set from this record.
                            infscarolio = record_carico_cost

                            With infscarolio
                                txtnmanno.Text = .numero_operazione
                                txtnum.Text = .cod_operazione_causale
                                txtdtop.Text = .data_operazione.ToString("dd/MM/yyyy")
                                txtora.Text = .data_operazione.ToString("HH:mm")
                                txtresa.Text = .resa_olio
                                txtresasansa.Text = .resa_sansa
                                txtresaacqua.Text = .resa_acqua
                                ' prezzo_netto goes into the milling cost box, which the -8 branch
                                ' leaves untouched.
                                txtcostomolitura.Text = .prezzo_netto
                            End With

                            ' The linked movement is fetched as in the -8 branch, through
                            ' id_operazione_precedente and the same anno. A Nothing result makes
                            ' the With block below throw into the Catch.
                            record_carico_olio_c.id_magazzino = record_carico_cost.id_operazione_precedente
                            record_carico_olio_c.anno = record_carico_cost.anno
                            record_carico_olio_c = manager_car_olive_C.dettagli_record(record_carico_olio_c)

                            infcarolio = record_carico_olio_c
                            With infcarolio
                                txtrec.Text = .descrizione_recipiente
                                txtolio.Text = .descrizione_articolo
                                txtqtaolio.Text = .carico
                                txtannatacar.Text = .annata
                            End With

                            Dim lista_carico_olive_c As New List(Of tabella_movimenti_magazzino)() 'stampo il caricamento delle olive
                            ' The related movements are listed from the picked record, and the
                            ' returned list replaces the freshly created one. Descriptions are
                            ' then built the same way as in the -8 branch.
                            lista_carico_olive_c = manager_car_olive_C.elenco_record_produttori_molitura(record_carico_cost)
                            Dim descrizione_ditta As String
                            For i As Integer = 0 To lista_carico_olive_c.Count - 1

                                descrizione_ditta = lista_carico_olive_c.Item(i).denominazione_anagrafica
                                If lista_carico_olive_c.Item(i).descrizione_fondo <> "" Then
                                    descrizione_ditta = descrizione_ditta & vbCrLf & "Fondo: " & lista_carico_olive_c.Item(i).descrizione_fondo
                                End If
                                If lista_carico_olive_c.Item(i).particella <> "" Then
                                    descrizione_ditta = descrizione_ditta & vbCrLf & "Particella: " & lista_carico_olive_c.Item(i).particella
                                End If


                                ' Harvest date handling matches the -8 branch: the line is
                                ' appended only when data_raccolta reads as a date.
                                If IsDate(lista_carico_olive_c.Item(i).data_raccolta) Then 'controllo che non sia null
                                    If IsDate(lista_carico_olive_c.Item(i).data_raccolta) Then
                                        data_raccolta = CDate(lista_carico_olive_c.Item(i).data_raccolta)
                                    End If

                                    descrizione_ditta = descrizione_ditta & vbCrLf & "Data raccolta: " & data_raccolta.ToString("dd/MM/yy") & " - " & data_raccolta.ToString("HH:mm")
                                End If

                                ' Compared with the -8 branch, each row here adds fk_anagrafica as
                                ' a fourteenth value after anno.
                                dtgrid.Rows.Add(lista_carico_olive_c.Item(i).id_magazzino, True, lista_carico_olive_c.Item(i).cod_operazione_causale, lista_carico_olive_c.Item(i).data_operazione, lista_carico_olive_c.Item(i).numero_bilancia, descrizione_ditta, lista_carico_olive_c.Item(i).carico, 0, 0, lista_carico_olive_c.Item(i).qta_olio, lista_carico_olive_c.Item(i).qta_sansa, lista_carico_olive_c.Item(i).qta_acqua, lista_carico_olive_c.Item(i).anno, lista_carico_olive_c.Item(i).fk_anagrafica)
                                ' Running totals of qta_sansa and qta_acqua over the listed rows,
                                ' written to the text boxes after the loop.
                                Sansa_C += lista_carico_olive_c.Item(i).qta_sansa
                                acqua_C += lista_carico_olive_c.Item(i).qta_acqua
                            Next
                            txtqtaacqua.Text = acqua_C
                            txtqtasansa.Text = Sansa_C

                        End If

                        '----------------------------------------------carico olive-------------------------
                        For i As Integer = 0 To dtgrid.RowCount - 1
                            ' Column 6 holds each row's carico, so the olive total is the sum of
                            ' all listed loads; for example, rows of 300 and 250 give 550. Each
                            ' cell value is added to a Double by late-bound conversion.
                            tot_olive_c += dtgrid.Item(6, i).Value
                        Next
                        ' The grid was cleared before the dialog opened, so this total reflects
                        ' only the rows added in this load.
                        txtqtaolive.Text = tot_olive_c

                    ' This branch makes no carico check on the picked record and reads no linked
                    ' movement: the one record fills both the header fields and the oil fields.
                    Case -31
                        Dim sansa_cdep As Double
                        Dim acqua_cdep As Double
                        Dim tot_olive_cdep As Double
                        Dim data_raccolta As Date
                        Dim manager_car_olive_cdep As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
                        Dim record_car_cdep As New tabella_movimenti_magazzino()
                        ' The lookup uses the same key as the other branches: column 0 as
                        ' id_magazzino and column 23 as anno. The returned record replaces the
                        ' variable.
                        record_car_cdep.id_magazzino = view_lst_1.dtgrid.Item(0, view_lst_1.dtgrid.CurrentCell.RowIndex).Value
                        record_car_cdep.anno = view_lst_1.dtgrid.Item(23, view_lst_1.dtgrid.CurrentCell.RowIndex).Value
                        record_car_cdep = manager_car_olive_cdep.dettagli_record(record_car_cdep)

                        If Not IsNothing(record_car_cdep) Then

                            ' The same fk_nomeclatore values are rejected here as in the other
                            ' branches, each with the same warning and a cursor reset.
                            If record_car_cdep.fk_nomeclatore = -4 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_car_cdep.fk_nomeclatore = -5 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_car_cdep.fk_nomeclatore = -6 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_car_cdep.fk_nomeclatore = -9 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_car_cdep.fk_nomeclatore = -10 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_car_cdep.fk_nomeclatore = -11 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_car_cdep.fk_nomeclatore = -12 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_car_cdep.fk_nomeclatore = -13 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_car_cdep.fk_nomeclatore = -14 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_car_cdep.fk_nomeclatore = -15 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_car_cdep.fk_nomeclatore = -16 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_car_cdep.fk_nomeclatore = -17 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_car_cdep.fk_nomeclatore = -18 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                            If record_car_cdep.fk_nomeclatore = -19 Then 'controllo che movimento estraggo se non è di scarico vado avanti senza fare nulla

                                MsgBox("Attenzione non è possibile lavorare da questa videata", MsgBoxStyle.Exclamation, "DrateZo")
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If

                            cmblinea.Text = record_car_cdep.denominazione_line
                            txtsansa.Text = record_car_cdep.denominazione_sansa_linea
                            txtacqua.Text = record_car_cdep.denominazione_acqua_linea

                            Dim record_carico_olio_cdep As New tabella_movimenti_magazzino()
                            ' The single record is stored in infcarolio, the field the other
                            ' branches use for the linked movement. One With block copies its
                            ' operation number, code, timestamp, container, article, carico,
                            ' annata, yields and prezzo_netto.
                            infcarolio = record_car_cdep

                            With infcarolio
                                txtnmanno.Text = .numero_operazione
                                txtnum.Text = .cod_operazione_causale
                                txtdtop.Text = .data_operazione.ToString("dd/MM/yyyy")
                                txtora.Text = .data_operazione.ToString("HH:mm")
                                txtrec.Text = .descrizione_recipiente
                                txtolio.Text = .descrizione_articolo
                                ' txtqtaolio here shows the carico of the picked record itself,
                                ' not that of a linked movement.
                                txtqtaolio.Text = .carico
                                txtannatacar.Text = .annata
                                txtresa.Text = .resa_olio
                                txtresasansa.Text = .resa_sansa
                                txtresaacqua.Text = .resa_acqua
                                txtcostomolitura.Text = .prezzo_netto

                            End With


                            Dim lista_carico_olive_cdep As New List(Of tabella_movimenti_magazzino)() 'stampo il caricamento delle olive
                            ' The related movements are listed from the picked record and turned
                            ' into rows as in the -30 branch, including fk_anagrafica.
                            lista_carico_olive_cdep = manager_car_olive_cdep.elenco_record_produttori_molitura(record_car_cdep)
                            Dim descrizione_ditta As String
                            For i As Integer = 0 To lista_carico_olive_cdep.Count - 1

                                descrizione_ditta = lista_carico_olive_cdep.Item(i).denominazione_anagrafica
                                If lista_carico_olive_cdep.Item(i).descrizione_fondo <> "" Then
                                    descrizione_ditta = descrizione_ditta & vbCrLf & "Fondo: " & lista_carico_olive_cdep.Item(i).descrizione_fondo
                                End If
                                If lista_carico_olive_cdep.Item(i).particella <> "" Then
                                    descrizione_ditta = descrizione_ditta & vbCrLf & "Particella: " & lista_carico_olive_cdep.Item(i).particella
                                End If


                                ' As in the other branches, the harvest date line is added only
                                ' when data_raccolta reads as a date.
                                If IsDate(lista_carico_olive_cdep.Item(i).data_raccolta) Then 'controllo che non sia null
                                    If IsDate(lista_carico_olive_cdep.Item(i).data_raccolta) Then
                                        data_raccolta = CDate(lista_carico_olive_cdep.Item(i).data_raccolta)
                                    End If

                                    descrizione_ditta = descrizione_ditta & vbCrLf & "Data raccolta: " & data_raccolta.ToString("dd/MM/yy") & " - " & data_raccolta.ToString("HH:mm")
                                End If

                                dtgrid.Rows.Add(lista_carico_olive_cdep.Item(i).id_magazzino, True, lista_carico_olive_cdep.Item(i).cod_operazione_causale, lista_carico_olive_cdep.Item(i).data_operazione, lista_carico_olive_cdep.Item(i).numero_bilancia, descrizione_ditta, lista_carico_olive_cdep.Item(i).carico, 0, 0, lista_carico_olive_cdep.Item(i).qta_olio, lista_carico_olive_cdep.Item(i).qta_sansa, lista_carico_olive_cdep.Item(i).qta_acqua, lista_carico_olive_cdep.Item(i).anno, lista_carico_olive_cdep.Item(i).fk_anagrafica)
                                ' Running totals of qta_sansa and qta_acqua over the listed rows.
                                sansa_cdep += lista_carico_olive_cdep.Item(i).qta_sansa
                                acqua_cdep += lista_carico_olive_cdep.Item(i).qta_acqua
                            Next
                            ' The totals are written after the loop and stay 0 when the list was
                            ' empty.
                            txtqtaacqua.Text = acqua_cdep
                            txtqtasansa.Text = sansa_cdep

                        End If

                        '------------------------------_carico olive-------------------------

                        For i As Integer = 0 To dtgrid.RowCount - 1
                            ' As in the -30 branch, the olive total is the sum of column 6 over
                            ' every grid row. It is 0 when no record was loaded.
                            tot_olive_cdep += dtgrid.Item(6, i).Value
                        Next
                        txtqtaolive.Text = tot_olive_cdep

                End Select


            End If

        Catch ex As Exception
            ' Any exception from the lookups, conversions or grid calls is shown with its message.
            ' Nothing is undone: controls locked earlier stay locked, and fields filled before the
            ' failure keep their values.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

    End Sub

End Class
