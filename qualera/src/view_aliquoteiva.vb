''' <summary>
''' One form holds both views. Panel1 is the grid and TableLayoutPanel1 is the detail editor, and
''' only one is visible at a time. All database access goes through mng, which opens and closes a
''' connection around each operation.
''' </summary>
Public Class view_aliquoteiva

    ''variabile attiva doppio click
    Public attivadoppoclick As Boolean

    'dichiaro una variabile globale che conterrà i dettagli dell'aliquota
    Private info As model_aliquote_iva

    'dichiaro una variabile globale che conterrà l'oggetto per la gestione della bancadati
    Private mng As New manager_bancadati

#Region "PROCEDURE_INTERNE"

    ''' <summary>
    ''' Both panels are docked Fill on top of each other, and visibility decides which one shows.
    ''' The 451 by 451 size replaces the designer's client size.
    ''' </summary>
    Private Sub imposta_form()

        Try

            'imposto la grandezza del form
            Me.Width = 451
            Me.Height = 451
            '-------------------------------

            'imposto  tablayaout al pannello
            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill

            '-------------------------------

        Catch ex As Exception

            'visualizzo un messaggio di errore
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            'dispongo l'oggetto form
            Me.Dispose()

        End Try

    End Sub


    ''' <summary>
    ''' The grid is cleared before the connection is tried, so a failed load leaves it empty. The
    ''' connection is closed before the rows are added. A Nothing list closes the form, while an
    ''' empty list just shows an empty grid.
    ''' </summary>
    Private Sub carica()

        Try

            Me.Cursor = Cursors.WaitCursor

            'svuoto la griglia
            dtgrid.Rows.Clear()

            'apro una connessione al database
            If mng.apri_connessione = True Then

                'dichiaro una variabile temporanea
                Dim lista As New List(Of model_aliquote_iva)
                '------------------------------

                'carico i dati
                lista = mng.elenco_record_tabella_aliquote_iva()
                '-------------------------

                'chiudo la connessione al database
                mng.chiudi_connessione()
                '--------------------------

                'se la lista contiene dei dati
                If Not IsNothing(lista) Then

                    'popolo la griglia
                    For i As Integer = 0 To lista.Count - 1
                        ' Argument order must match the designer columns: hidden id, code, rate,
                        ' default, description. aggiorna_griglia and dettagli address these
                        ' columns by index.
                        dtgrid.Rows.Add(lista(i).id_iva, lista(i).codice_iva, lista(i).iva, lista(i).predefinita, lista(i).descrizione_iva)
                    Next

                    'libero la variabile
                    lista = Nothing
                    '-----------------

                Else

                    'se non ci sono dati chiude il form
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

                End If

            Else

                'visualizzo un messaggio di errore
                msg_Errore_connesione_database()
                '-----------------------------

                'dispose l'oggetto form
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))

            End If

            'setto il focus sulla griglia
            dtgrid.Focus()

            Me.Cursor = Cursors.Default

        Catch ex As Exception

            'visualizzo un messaggio di errore
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            '---------------------------

            'dispongo l'oggetto form
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))


        End Try

    End Sub

    ''' <summary>
    ''' Returns True when callers must stop the save. Code 1 means another record is already the
    ''' default, and a message is shown. Code 3 means the query failed (record_predefinito has shown
    ''' the error), so the save is refused. Code 0 (no default, or this record is the default), 2 or
    ''' any other value gives False.
    ''' </summary>
    Private Function recordpredefinito_giainserito() As Boolean

        Dim res As Boolean = False

        Try

            'visualizzo un messaggio per segnalare che è possibile inserire un solo campo predefinito
            Select Case mng.record_predefinito("aliquote_iva", "id_iva", info.id_iva, "pred")

                Case view_record_predefinito.predefinito_giainserito

                    'comunico allo'utente che ha precedentemente messo un record come predefinito
                    msg_Errore_campo_predefinito()
                    '---------------------------

                    'restituisco VERO se esiste un record precedentemente predefinito
                    res = True
                    Return res

                Case view_record_predefinito.nessun_record

                    'restituisco FALSO se non esiste alcun record predefinito
                    res = False
                    Return res

                Case view_record_predefinito.errore

                    'restituisco VERO se il record che sto modificando è già predefinito
                    res = True
                    Return res

            End Select
            '---------------------------------

        Catch ex As Exception

            'visualizzo un messaggio di errore
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            res = True
            'dispongo l'oggetto form
            Me.Dispose()

        End Try

        Return res

    End Function

    ''' <summary>
    ''' info is cleared so that inserisci starts from a new model. Showing the insert button and
    ''' hiding the update button sends the save to inserisci rather than aggiorna.
    ''' </summary>
    Private Sub aggiungi()

        Try

            'dispongo l'oggetto info
            distruggi_oggetto_info()
            '-------------------

            'nascondo la griglia
            nascondi_form_griglia()
            '-------------------

            'visualizzo il form dei dettagli
            visualizza_form_dettagli()
            ' Only one of the two save buttons may be visible. The one shown decides whether
            ' saving inserts or updates.
            visualizza_bottone_inserisci()
            nascondi_bottone_modifica()
            '-------------------------------

            'azzero i campi del form dei dettagli
            azzera_campi()
            '------------------------------------

        Catch ex As Exception

            'visualizzo un messaggio di errore
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            'dispono l'oggetto form
            Me.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' The new id is taken from counter 2 and confirmed inside the transaction before the default
    ''' check and the insert. That way recordpredefinito_giainserito compares against the id the
    ''' record will get.
    ''' </summary>
    Private Sub inserisci()

        Try

            'se l'oggetto info non esiste lo inizializzo
            If IsNothing(info) Then
                ' This is Nothing after aggiungi, so every insert fills a fresh model.
                info = New model_aliquote_iva
            End If
            '------------------------------------------

            'setto l'oggetto Info
            If setta_oggetto() Then

                'apro un database
                If mng.apri_connessione() = True Then

                    'apro una transazione
                    mng.inizia_transazione()
                    '---------------------------

                    'recupero l'ultimo contatore 
                    info.id_iva = mng.recupera_ultimo_contatore_record(2)
                    '---------------------------

                    'se il contatore non viene aggiornato procedo con la procedura di errore
                    If mng.conferma_ultimo_contatore_record(2, info.id_iva) = False Then

                        'chiudo la connessione al database
                        mng.chiudi_connessione()
                        '----------------------

                        'distruggo l'oggetto info
                        distruggi_oggetto_info()
                        '------------------------

                        'chiamo la procedura di errore
                        ProceduraKO()
                        '-----------------------------

                        'dispongo l'oggetto form
                        Me.Dispose()
                        '-----------------------

                        Return

                    Else

                        'se è predefinito 
                        If info.predefinita = True Then

                            'se è già stato predefinito esco
                            If recordpredefinito_giainserito() Then
                                ' This path returns without conferma_transazione, so the counter
                                ' confirmed above is left in an unconfirmed transaction.
                                mng.chiudi_connessione()
                                distruggi_oggetto_info()
                                Return
                            End If

                        End If
                        '-------------------------

                        'eseguo l'inserimento della tabella
                        If mng.inserimento_record_tabella_aliquote_iva(info) = True Then

                            'chiamo la procedura di ok
                            ProceduraOk()
                            '------------------------

                            'effettuo le procedure di griglia
                            inserisci_griglia()
                            ' The detail panel stays open with blank fields after a save, so
                            ' several rates can be entered in a row. The hidden grid already holds
                            ' the new row.
                            azzera_campi()
                            '-------------------------------

                            'dispongo l'oggetto info
                            distruggi_oggetto_info()
                            '----------------------

                            'confermo la transazione
                            mng.conferma_transazione()
                            ' The transaction is confirmed only after the grid row has been added
                            ' and info cleared. It is confirmed only on the successful insert
                            ' path.
                            mng.chiudi_connessione()

                        Else

                            'chiudo la connessione al database
                            mng.chiudi_connessione()
                            '------------------------

                            'dispongo l'oggetto Info
                            distruggi_oggetto_info()
                            '-------------------------

                            'chiamo la procedura KO
                            ProceduraKO()
                            '----------------------

                            'dispongo l'oggetto
                            Me.Dispose()
                            '-----------------------

                            Return

                        End If


                    End If

                Else


                    'dispongo l'oggetto info
                    distruggi_oggetto_info()
                    '----------------------

                    'chiamo la procedura errore connessione al database
                    msg_Errore_connesione_database()
                    '---------------------------------

                    'distruggo l'oggetto
                    Me.Dispose()
                    '-------------------

                    Return


                End If

            End If

        Catch ex As Exception

            'visualizzo un messaggio di errore
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            'dispongo l'oggetto form
            Me.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' This depends on info having been loaded by dettagli, which supplies id_iva. Unlike
    ''' inserisci, no transaction is opened here.
    ''' </summary>
    Private Sub aggiorna()

        Try

            'imposto i campi dell'oggetto Info
            If setta_oggetto() Then

                'apro una connessione al database
                If mng.apri_connessione() = True Then

                    'se è predefinito 
                    If info.predefinita = True Then

                        'se è già stato predefinito esco
                        If recordpredefinito_giainserito() Then
                            mng.chiudi_connessione()
                            Return
                        End If

                    End If
                    '-------------------------

                    'mando in update la tabella
                    If mng.aggiornamento_record_tabella_aliquote_iva(info) = True Then

                        'chiamo la procedura di ok
                        ProceduraOk()

                        'effetto le procedure di cambio della vista
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        ' The grid gets the text boxes' contents as typed, not the values stored
                        ' in info.
                        aggiorna_griglia()
                        '-------------------------------

                        'dispongo l'oggetto
                        distruggi_oggetto_info()
                        '------------------

                        'chiudo la connessione al database
                        mng.chiudi_connessione()
                        '---------------------------------

                    Else

                        'dispongo l'oggetto
                        distruggi_oggetto_info()
                        '------------------

                        'chiudo la connessione al database
                        mng.chiudi_connessione()
                        '--------------------------------

                        'chiamo la procedura KO
                        ProceduraKO()
                        '-----------------------

                        'dispongo l'oggetto
                        Me.Dispose()
                        '-----------------------

                        Return


                    End If


                Else

                    'visualizzo il messaggio di errore
                    msg_Errore_connesione_database()
                    'dispongo l'oggetto form
                    Me.Dispose()
                    Return


                End If
            End If


        Catch ex As Exception

            'visualizzo un messaggio di errore
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            'dispongo l'oggetto form
            Me.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' This writes to whichever row holds the current cell, by column index 1 to 4. The grid is
    ''' hidden while editing, so that row is still the one opened by dettagli.
    ''' </summary>
    Private Sub aggiorna_griglia()

        Try

            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtcodice.Text
            dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = txtiva.Text
            dtgrid.Item(3, dtgrid.CurrentCell.RowIndex).Value = chkpred.Checked
            dtgrid.Item(4, dtgrid.CurrentCell.RowIndex).Value = txtdescrizione.Text

        Catch ex As Exception

            'visualizzo un messaggio di errore
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            'dispongo l'oggetto form
            Me.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' This reads info, so it must run before distruggi_oggetto_info. Values go in the designer
    ''' column order: id, code, rate, default, description.
    ''' </summary>
    Private Sub inserisci_griglia()

        Try

            'aggiungo la riga alla griglia
            dtgrid.Rows.Add(info.id_iva, info.codice_iva, info.iva, info.predefinita, info.descrizione_iva)
            '------------------------

        Catch ex As Exception

            'visualizzo un messaggio di errore
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            'dispongo l'oggetto form
            Me.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' The id is taken from hidden column 0 of the current row. The record is reloaded from the
    ''' database because the grid does not hold the till department or the declaration flag.
    ''' </summary>
    Private Sub dettagli()

        Try

            'se ho delle righe 
            If dtgrid.RowCount > 0 Then

                'apro una connessione al database
                If mng.apri_connessione = True Then

                    'creo l'oggetto
                    info = New model_aliquote_iva
                    '--------------

                    'carico l'oggetto
                    info.id_iva = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                    '------------

                    'carico il dettaglio dell'aliquota
                    info = mng.dettagli_record_tabella_aliquote_iva(info)
                    '-----------------------------

                    'se il dettaglio è stato caricato 
                    'carico il dettaglio
                    If Not IsNothing(info) Then

                        'visualizzo il form dei dettagli
                        visualizza_form_dettagli()
                        ' setta_campi reads info, so it must follow the successful load above.
                        nascondi_form_griglia()
                        nascondi_bottone_inserisci()
                        visualizza_bottone_modifica()
                        setta_campi()

                        'chiudo la connessione al databse
                        mng.chiudi_connessione()
                        '------------------------

                    Else

                        'dispongo l'oggetto
                        distruggi_oggetto_info()
                        '-------------------

                        'chiudo la connessione al databse
                        mng.chiudi_connessione()
                        '------------------------

                        'dispongo l'oggetto
                        Me.Dispose()
                        '------------------

                        Return

                    End If


                Else

                    'visualizzo un messaggio di errore
                    msg_Errore_connesione_database()
                    '------------------------------

                    'dispongo l'oggetto form
                    Me.Dispose()
                    '--------------------------

                    Return

                End If
            End If


        Catch ex As Exception

            'visualizzo un messaggio di errore
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            'dispongo l'oggetto form
            Me.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' The user must confirm first. The grid row is removed only after the database delete reports
    ''' success.
    ''' </summary>
    Private Sub elimina()

        Try

            'se ho delle righe
            If dtgrid.RowCount > 0 Then

                'chiedo all'utente se vuole eliminare la voce selezionata
                Dim risultato As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)

                'se l'utente ha selezionato no
                If risultato = DialogResult.No Then
                    Exit Sub

                End If

                '----------------------------------------

                'creo l'oggetto
                info = New model_aliquote_iva
                '--------------

                'carico il record da eliminare
                info.id_iva = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)
                'apro una connessione al database
                If mng.apri_connessione = True Then

                    'elimino il record
                    If mng.elimina_record_tabella_aliquote_iva(info) = True Then

                        'richiamo la procedura andata a buon fine
                        ProceduraOk()
                        '------------------------------

                        'elimino la riga dalla griglia
                        dtgrid.Rows.Remove(dtgrid.CurrentRow)
                        '-----------------------------

                        'dispongo l'oggetto
                        distruggi_oggetto_info()
                        'chiudo la connessioni al database
                        mng.chiudi_connessione()
                        '------------------------


                    Else

                        'dispongo l'oggetto
                        distruggi_oggetto_info()
                        'chiudo la connessione al database
                        mng.chiudi_connessione()
                        'richiamo la procedura andata a male
                        ProceduraKO()
                        '-------------------------------

                    End If

                Else

                    'richiamo la procedura di errore di connessione al database
                    msg_Errore_connesione_database()
                    'dispongo l'oggetto form
                    Me.Dispose()
                    Return

                End If
            End If

        Catch ex As Exception

            'visualizzo un messaggio di errore
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            'dispongo l'oggetto form
            Me.Dispose()

        End Try

    End Sub

    ''' <summary>
    ''' The empty string is the first item of the drop-down list cmbrep, so setting Text to ""
    ''' selects that blank entry.
    ''' </summary>
    Private Sub azzera_campi()

        Try

            txtcodice.Text = ""
            txtiva.Text = ""
            cmbrep.Text = ""
            txtdescrizione.Text = ""
            chkpred.Checked = False
            chkdi.Checked = False

        Catch ex As Exception

            'visualizzo un messaggio di errore
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            'dispongo l'oggetto form
            Me.Dispose()

        End Try

    End Sub

    Private Sub setta_campi()

        Try

            txtcodice.Text = info.codice_iva
            txtiva.Text = CStr(info.iva)
            txtdescrizione.Text = info.descrizione_iva
            cmbrep.Text = info.reparto
            chkpred.Checked = info.predefinita
            chkdi.Checked = info.dichiarazione_dintendo

        Catch ex As Exception

            'visualizzo un messaggio di errore
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            'dispongo l'oggetto form
            Me.Dispose()

        End Try

    End Sub

    Private Function setta_oggetto() As Boolean

        Dim result As Boolean = False

        Try

            info.codice_iva = txtcodice.Text
            ' An empty box is a rate of 0 (exempt codes). Other text that is not numeric is rejected
            ' with a message, and the function returns False so callers do not save.
            If IsNumeric(txtiva.Text) Then
                info.iva = CDbl(txtiva.Text)
            ElseIf txtiva.Text.Trim = "" Then
                info.iva = 0
            Else
                MsgBox("Il valore dell'aliquota non è valido.", MsgBoxStyle.Exclamation, "DrateZo")
                Return result
            End If
            info.descrizione_iva = txtdescrizione.Text
            info.reparto = cmbrep.Text
            info.predefinita = chkpred.Checked
            info.dichiarazione_dintendo = chkdi.Checked

            result = True


        Catch ex As Exception

            'visualizzo un messaggio di errore
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            'dispongo l'oggetto form
            Me.Dispose()

        End Try

        Return result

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
    ''' inserisci relies on this leaving info as Nothing so it builds a new model.
    ''' </summary>
    Private Sub distruggi_oggetto_info()

        If Not IsNothing(info) Then
            info = Nothing
        End If

    End Sub

#End Region

#Region "EVENTI_BOTTONI"

    ''' <summary>
    ''' Unsaved edits are dropped. The grid is not reloaded, because it was already updated by any
    ''' earlier save.
    ''' </summary>
    Private Sub tlsindietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsindietro.Click
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    Private Sub tlsinserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    Private Sub tlsmodifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub

    Private Sub tlsnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsnuovo.Click
        aggiungi()
    End Sub

    Private Sub tlsdettagli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub

    Private Sub tlselimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub

    Private Sub tlsricarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsricarica.Click
        carica()
    End Sub

#End Region

#Region "EVENTI_FORM"

    ''' <summary>
    ''' mng is released here, so nothing may use it after the form has closed.
    ''' </summary>
    Private Sub view_aliquoteiva_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'dispongo l'oggetto info
        distruggi_oggetto_info()
        '-----------------------

        'chiudo la connessione al database
        mng.chiudi_connessione()

        'imposto l'oggetto a nothing

        mng = Nothing
        '--------------------------

    End Sub

    Private Sub view_aliquoteiva_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'inposto il form
        imposta_form()
        ' The grid view is made visible before carica runs, so the focus call in carica lands on a
        ' visible grid.
        visualizza_form_griglia()
        nascondi_form_dettagli()
        '---------------

        'carico la griglia
        carica()

    End Sub

#End Region

    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' A double click only counts when the grid has rows and picker mode is on.
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If attivadoppoclick Then
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub txtiva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva.KeyPress
        If e.KeyChar = "." Then
            ' The rate box swaps a typed point for a comma, so "22.5" is entered as "22,5".
            ' IsNumeric and CDbl then read it as 22.5 under a culture whose decimal separator is a
            ' comma.
            e.KeyChar = ","c
        End If
    End Sub

    Private Sub dtgrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    ''' <summary>
    ''' This only empties the grid. The database is untouched, and the reload button brings the rows
    ''' back. With no rows, edit and delete do nothing.
    ''' </summary>
    Private Sub tlspulisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlspulisci.Click
        dtgrid.Rows.Clear()
    End Sub
End Class
