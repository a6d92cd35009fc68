' Manages warehouse nomenclature entries through a search grid (Panel1) and a detail editor
' (TableLayoutPanel1), with only one panel visible at a time. Searching fills the grid through
' mng, and dettagli loads the selected record into the shared info field, which the editor reads
' and writes. The lookup dialogs set the foreign keys on info directly, and the Delete key clears
' them, while setta_oggetto copies the plain fields just before an insert or update. Most failures
' show a message and dispose the form. With attivadoppoclick set, the form also works as a picker
' that returns DialogResult OK.
Imports ixtelio

Public Class viewnomeclatore
    ''' <summary>
    ''' Holds the record being edited or searched. It stays alive between picking lookups and
    ''' saving, so the foreign keys chosen in the dialogs reach inserisci or aggiorna. Nothing means
    ''' no record is in progress.
    ''' </summary>
    Private info As modelnomeclatore_magazzino
    ''' <summary>
    ''' Each database operation opens this manager's connection and closes it again. The manager is
    ''' released only in FormClosed.
    ''' </summary>
    Private mng As New manager_bancadati
    ''' <summary>
    ''' When True, a double-click or Enter on a grid row closes the form with DialogResult OK. A
    ''' caller can then read the current row, the same way this form reads its own lookup dialogs.
    ''' </summary>
    Public attivadoppoclick As Boolean

    ''' <summary>
    ''' Runs when Delete is pressed in txtarticoli. It clears both the shown text and the stored
    ''' key, so a later save does not keep an article the user can no longer see.
    ''' </summary>
    Private Sub azzera_campo_articolo()
        Try
            txtarticoli.Text = ""

            ' Creates info if it is missing, so the zero key is held for the next insert instead
            ' of being lost.
            If IsNothing(info) Then
                info = New modelnomeclatore_magazzino
                info.fk_articolo_destinazione = 0
            Else
                info.fk_articolo_destinazione = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs when Delete is pressed in txtregcar. It clears the load register text and sets its key
    ''' on info to 0, creating info first if no record is in progress.
    ''' </summary>
    Private Sub azzera_campo_registro_carico()
        Try
            txtregcar.Text = ""

            If IsNothing(info) Then
                info = New modelnomeclatore_magazzino
                info.fk_registro_carico = 0
            Else
                info.fk_registro_carico = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs when Delete is pressed in txtregscarico. It clears the unload register text and sets
    ''' its key on info to 0, creating info first if needed.
    ''' </summary>
    Private Sub azzera_campo_registro_scarico()
        Try
            txtregscarico.Text = ""

            If IsNothing(info) Then
                info = New modelnomeclatore_magazzino
                info.fk_registro_scarico = 0
            Else
                info.fk_registro_scarico = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs when Delete is pressed in txttipodoc. It clears the document type text and sets
    ''' fktipodoc to 0, creating info first if needed.
    ''' </summary>
    Private Sub azzera_campo_tipo_documento()
        Try
            txttipodoc.Text = ""

            If IsNothing(info) Then
                info = New modelnomeclatore_magazzino
                info.fktipodoc = 0
            Else
                info.fktipodoc = 0
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Called from Load. It fixes the window at 600 by 500 and makes both panels fill the form, so
    ''' toggling their visibility swaps one full view for the other.
    ''' </summary>
    Private Sub imposta_form()
        Try
            Me.Width = 600
            Me.Height = 500
            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the grid with columns id, codice and descrizione. The description typed in txtcerca
    ''' travels to the query as info.descrizione.
    ''' </summary>
    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Clears the grid first, so a reload replaces the rows instead of appending to them.
            dtgrid.Rows.Clear()

            If mng.apri_connessione = True Then
                Dim lista As New List(Of modelnomeclatore_magazzino)

                If IsNothing(info) = True Then info = New modelnomeclatore_magazzino
                info.descrizione = txtcerca.Text
                lista = mng.elenco_record_tabella_nomeclatore_magazzino(info)
                ' info was only a search filter here, so it is dropped right away. Any foreign
                ' keys picked through the lookup links before a search are dropped with it.
                distruggi_oggetto_info()
                mng.chiudi_connessione()

                If Not IsNothing(lista) = True Then
                    For i As Integer = 0 To lista.Count - 1 Step 1
                        dtgrid.Rows.Add(lista(i).id_nomeclatore, lista(i).codice, lista(i).descrizione)
                    Next

                    lista = Nothing
                Else
                    ' A Nothing list from the manager closes the form. BeginInvoke posts the
                    ' Close, so the current handler finishes before the form shuts.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            Else
                msg_Errore_connesione_database()
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If

            dtgrid.Focus()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the editor for a new record. It drops info, so keys from a previously viewed record
    ''' cannot leak into the insert. It then shows the detail panel with only the insert button and
    ''' blanks every field.
    ''' </summary>
    Private Sub aggiungi()
        Try
            distruggi_oggetto_info()
            nascondi_form_griglia()
            visualizza_form_dettagli()
            visualizza_bottone_inserisci()
            nascondi_bottone_modifica()
            azzera_campi()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Creates a new record. setta_oggetto validates and copies the fields, a new id comes from
    ''' counter 32, and then the row is inserted and appended to the grid. On success the fields are
    ''' cleared but the detail panel stays open, so the user can enter another record.
    ''' </summary>
    Private Sub inserisci()
        Try
            ' After aggiungi, info may still be Nothing if no lookup was used, so it is created
            ' here before setta_oggetto writes into it.
            If IsNothing(info) Then info = New modelnomeclatore_magazzino

            ' If setta_oggetto returns False, for example because codice is empty, nothing touches
            ' the database and the editor stays as it is.
            If setta_oggetto() = True Then
                If mng.apri_connessione = True Then
                    ' The transaction spans reading the counter, confirming it and inserting the
                    ' row. It is committed only after the insert succeeds.
                    mng.inizia_transazione()
                    info.id_nomeclatore = mng.recupera_ultimo_contatore_record(32)

                    ' The id read from counter 32 must be confirmed under the same key before it
                    ' is used. If confirmation fails, the form reports failure and disposes
                    ' itself.
                    If mng.conferma_ultimo_contatore_record(32, info.id_nomeclatore) = False Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If

                    If mng.inserimento_record_tabella_nomeclatore_magazzino(info) = True Then
                        ProceduraOk()
                        ' Must run before azzera_campi and distruggi_oggetto_info, because it
                        ' reads id, codice and descrizione from info to build the new grid row.
                        inserisci_griglia()
                        azzera_campi()
                        distruggi_oggetto_info()
                        mng.conferma_transazione()
                        mng.chiudi_connessione()
                    Else
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                Else
                    distruggi_oggetto_info()
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves changes to the record opened by dettagli. It expects info to still hold that record,
    ''' including its id and any keys changed through the lookups. On success it returns to the grid
    ''' and updates the current row in place.
    ''' </summary>
    Private Sub aggiorna()
        Try
            If setta_oggetto() = True Then
                If mng.apri_connessione = True Then
                    If mng.aggiornamento_record_tabella_nomeclatore_magazzino(info) = True Then
                        ProceduraOk()
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        aggiorna_griglia()
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the edited codice and descrizione back into columns 1 and 2 of the current row.
    ''' Column 0 keeps the id, so the grid matches the database without a reload.
    ''' </summary>
    Private Sub aggiorna_griglia()
        Try
            dtgrid(1, dtgrid.CurrentCell.RowIndex).Value = txtcodice.Text
            dtgrid(2, dtgrid.CurrentCell.RowIndex).Value = txtds.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Appends the row from info in the same column order as carica: id, codice, descrizione.
    ''' </summary>
    Private Sub inserisci_griglia()
        Try
            dtgrid.Rows.Add(info.id_nomeclatore, info.codice, info.descrizione)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the full record for the current grid row, using the id in column 0. It then switches
    ''' to the editor with only the modify button visible. It does nothing when the grid is empty.
    ''' </summary>
    Private Sub dettagli()
        Try
            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione = True Then
                    info = New modelnomeclatore_magazzino
                    info.id_nomeclatore = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value
                    ' info is replaced by the manager's result. A Nothing result disposes the
                    ' form.
                    info = mng.dettagli_record_tabella_nomeclatore_magazzino(info)

                    If Not IsNothing(info) = True Then
                        visualizza_form_dettagli()
                        nascondi_form_griglia()
                        nascondi_bottone_inserisci()
                        visualizza_bottone_modifica()
                        setta_campi()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        Me.Dispose()
                        Exit Sub
                    End If
                Else
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes the current row by the id in column 0. On a failed
    ''' delete, the form shows ProceduraKO and stays open. A failed connection disposes the form.
    ''' </summary>
    Private Sub elimina()
        Try
            If dtgrid.RowCount > 0 Then
                Dim risposta As DialogResult

                risposta = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                If risposta = Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    info = New modelnomeclatore_magazzino
                    info.id_nomeclatore = dtgrid(0, dtgrid.CurrentCell.RowIndex).Value

                    If mng.apri_connessione = True Then

                        If mng.elimina_record_tabella_nomeclatore_magazzino(info) = True Then
                            ProceduraOk()
                            ' The row is removed only after the database delete succeeds, so the
                            ' grid never loses a row that still exists.
                            dtgrid.Rows.Remove(dtgrid.CurrentRow)
                            distruggi_oggetto_info()
                            mng.chiudi_connessione()
                        Else
                            distruggi_oggetto_info()
                            mng.chiudi_connessione()
                            ProceduraKO()
                        End If
                    Else
                        msg_Errore_connesione_database()
                        Me.Dispose()
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Blanks every editor control. It leaves info alone, so the lookup keys on info must be reset
    ''' separately, as aggiungi and inserisci do with distruggi_oggetto_info.
    ''' </summary>
    Private Sub azzera_campi()
        Try
            txtcodice.Text = ""
            chkcompdoc.Checked = False
            txtcontcod.Text = ""
            txtds.Text = ""
            chkcar.Checked = False
            chkscar.Checked = False
            txtregcar.Text = ""
            txtregscarico.Text = ""
            txtarticoli.Text = ""
            chkacquisto.Checked = False
            chkvendita.Checked = False
            txtcodsian.Text = ""
            txttipodoc.Text = ""
            txtnote.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies the loaded record into the controls. The lookup boxes show the descriptions, while
    ''' the matching keys stay on info.
    ''' </summary>
    Private Sub setta_campi()
        Try
            txtcodice.Text = info.codice
            chkcompdoc.Checked = info.compila_documento
            txtcontcod.Text = info.id_operazione
            txtds.Text = info.descrizione
            chkcar.Checked = info.carico
            chkscar.Checked = info.scarico
            txtregcar.Text = info.descrizione_registro_carico
            txtregscarico.Text = info.descrizione_registro_scarico
            txtarticoli.Text = info.descrizione_articolo_destinazione
            chkacquisto.Checked = info.genera_acquisto
            chkvendita.Checked = info.genera_vendita
            txtcodsian.Text = info.codice_sian
            txttipodoc.Text = info.descrizionetipodocumento
            txtnote.Text = info.annotazioni
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Validates the editor and copies it into info. It returns True only when every field is
    ''' written. The foreign keys are not touched here, because they are already set on info by the
    ''' lookups.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        setta_oggetto = False

        Try
            ' A non-numeric txtcontcod is replaced by 0 before it is assigned to id_operazione.
            ' For example, "abc" becomes "0" and is stored as 0.
            If Not IsNumeric(txtcontcod.Text) = True Then txtcontcod.Text = 0

            ' codice is the only required field. For example, an empty txtcodice shows the
            ' warning, moves focus there and returns False, with info left unchanged.
            If txtcodice.Text = "" Then
                MsgBox("Campo codice obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
                txtcodice.Focus()
                Return setta_oggetto
            End If

            info.codice = txtcodice.Text
            info.compila_documento = chkcompdoc.Checked
            info.id_operazione = txtcontcod.Text
            info.descrizione = txtds.Text
            info.carico = chkcar.Checked
            info.scarico = chkscar.Checked
            info.descrizione_registro_carico = txtregcar.Text
            info.descrizione_registro_scarico = txtregscarico.Text
            info.descrizione_articolo_destinazione = txtarticoli.Text
            info.genera_acquisto = chkacquisto.Checked
            info.genera_vendita = chkvendita.Checked
            info.codice_sian = txtcodsian.Text
            info.descrizionetipodocumento = txttipodoc.Text
            info.annotazioni = txtnote.Text

            setta_oggetto = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try

        Return setta_oggetto
    End Function

    Private Sub visualizza_form_griglia()
        Panel1.Visible = True
    End Sub

    Private Sub nascondi_form_griglia()
        Panel1.Visible = False
    End Sub

    Private Sub visualizza_form_dettagli()
        TableLayoutPanel1.Visible = True
    End Sub

    Private Sub nascondi_form_dettagli()
        TableLayoutPanel1.Visible = False
    End Sub

    Private Sub visualizza_bottone_inserisci()
        tlsinserisci.Visible = True
    End Sub

    Private Sub nascondi_bottone_inserisci()
        tlsinserisci.Visible = False
    End Sub

    Private Sub visualizza_bottone_modifica()
        tlsmodifica.Visible = True
    End Sub

    Private Sub nascondi_bottone_modifica()
        tlsmodifica.Visible = False
    End Sub

    ''' <summary>
    ''' Drops the current record so the next operation starts from a fresh object.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then info = Nothing
    End Sub

    ''' <summary>
    ''' Opens the register picker. On OK, it stores column 1 of the chosen row as the shown text and
    ''' column 0 as fk_registro_carico. Cancel leaves both unchanged.
    ''' </summary>
    Private Sub carica_registro_carico()
        Try
            Dim view As New view_registro
            view.attivadoppoclick = True

            If view.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtregcar.Text = view.dtgrid(1, view.dtgrid.CurrentCell.RowIndex).Value.ToString

                If IsNothing(info) = True Then info = New modelnomeclatore_magazzino
                info.fk_registro_carico = view.dtgrid(0, view.dtgrid.CurrentCell.RowIndex).Value
            End If

            view.Close()
            view.Dispose()
            view = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same register picker as the load register, but fills the unload register text and
    ''' fk_registro_scarico.
    ''' </summary>
    Private Sub carica_registro_scarico()
        Try
            Dim view As New view_registro
            view.attivadoppoclick = True

            If view.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtregscarico.Text = view.dtgrid(1, view.dtgrid.CurrentCell.RowIndex).Value.ToString

                If IsNothing(info) = True Then info = New modelnomeclatore_magazzino
                info.fk_registro_scarico = view.dtgrid(0, view.dtgrid.CurrentCell.RowIndex).Value
            End If

            view.Close()
            view.Dispose()
            view = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the article picker. On OK, it takes the key from column 0 and the displayed
    ''' description from column 9 of that picker's grid.
    ''' </summary>
    Private Sub carica_prodotti()
        Try
            Dim view As New view_articoli
            view.attivadoppoclick = True
            If IsNothing(info) = True Then info = New modelnomeclatore_magazzino

            If view.ShowDialog() = Windows.Forms.DialogResult.OK Then
                info.fk_articolo_destinazione = view.Custom_grid1(0, view.Custom_grid1.CurrentCell.RowIndex).Value
                txtarticoli.Text = view.Custom_grid1(9, view.Custom_grid1.CurrentCell.RowIndex).Value
            End If

            view.Close()
            view.Dispose()
            view = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the document type picker. On OK, it stores column 1 as the shown text and column 0 as
    ''' fktipodoc.
    ''' </summary>
    Private Sub carica_tipo_documento()
        Try
            Dim view As New view_tipodocumento
            view.attivadoppoclick = True

            If view.ShowDialog = Windows.Forms.DialogResult.OK Then
                txttipodoc.Text = view.dtgrid(1, view.dtgrid.CurrentCell.RowIndex).Value.ToString

                If IsNothing(info) = True Then info = New modelnomeclatore_magazzino
                info.fktipodoc = view.dtgrid(0, view.dtgrid.CurrentCell.RowIndex).Value
            End If

            view.Close()
            view.Dispose()
            view = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Releases the record and closes the connection. This covers a form closed while a connection
    ''' is still open.
    ''' </summary>
    Private Sub viewnomeclatore_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub


    ''' <summary>
    ''' The grid starts empty. Rows appear only after Enter in txtcerca or the reload button.
    ''' </summary>
    Private Sub viewnomeclatore_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        txtcerca.Select()
    End Sub


    Private Sub tlsinserisci_Click(sender As System.Object, e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub tlsmodifica_Click(sender As System.Object, e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub

    Private Sub tlsdettagli_Click(sender As System.Object, e As System.EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub

    Private Sub tlselimina_Click(sender As System.Object, e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub

    Private Sub tlsricarica_Click(sender As System.Object, e As System.EventArgs) Handles tlsricarica.Click
        carica()
    End Sub

    Private Sub tlsnuovo_Click(sender As System.Object, e As System.EventArgs) Handles tlsnuovo.Click
        aggiungi()
    End Sub

    ''' <summary>
    ''' Returns to the grid without saving and drops info. Any lookup keys picked in the editor are
    ''' discarded.
    ''' </summary>
    Private Sub tlsindietro_Click(sender As System.Object, e As System.EventArgs) Handles tlsindietro.Click
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    ''' <summary>
    ''' Empties only the grid. The database and the search text are untouched.
    ''' </summary>
    Private Sub tlspulisci_Click(sender As System.Object, e As System.EventArgs) Handles tlspulisci.Click
        dtgrid.Rows.Clear()
    End Sub

    Private Sub txtcerca_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtcerca.KeyDown
        If e.KeyCode = Keys.Enter Then carica()
    End Sub

    Private Sub txtcerca_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtcerca.TextChanged

    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    ''' <summary>
    ''' Only acts as a picker when attivadoppoclick is True. In normal use, a double-click does
    ''' nothing.
    ''' </summary>
    Private Sub dtgrid_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    ' Marks Enter as handled so the grid does not also move to the next row before
                    ' the form closes with OK.
                    e.Handled = True
                    DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub

    Private Sub txtregcar_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtregcar.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campo_registro_carico()
    End Sub

    Private Sub txtregcar_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtregcar.TextChanged

    End Sub

    Private Sub txtregscarico_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtregscarico.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campo_registro_scarico()
    End Sub

    Private Sub txtregscarico_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtregscarico.TextChanged

    End Sub

    Private Sub txtarticoli_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtarticoli.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campo_articolo()
    End Sub

    Private Sub txtarticoli_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtarticoli.TextChanged

    End Sub

    Private Sub txttipodoc_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txttipodoc.KeyDown
        If e.KeyCode = Keys.Delete Then azzera_campo_tipo_documento()
    End Sub

    Private Sub txttipodoc_TextChanged(sender As System.Object, e As System.EventArgs) Handles txttipodoc.TextChanged

    End Sub

    ''' <summary>
    ''' Each link label opens the matching lookup dialog. Each text box beside it is cleared with
    ''' Delete, through its KeyDown handler.
    ''' </summary>
    Private Sub lnkregcarico_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkregcarico.LinkClicked
        carica_registro_carico()
    End Sub

    Private Sub lnkregscarico_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkregscarico.LinkClicked
        carica_registro_scarico()
    End Sub

    Private Sub lnkarticolo_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkarticolo.LinkClicked
        carica_prodotti()
    End Sub

    Private Sub lnktipodoc_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnktipodoc.LinkClicked
        carica_tipo_documento()
    End Sub
End Class
