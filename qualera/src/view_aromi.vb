''' <summary>
''' Two views share this window: Panel1 holds the grid and toolbar, TableLayoutPanel1 holds the
''' detail field. Both are docked to fill, so only one may be visible at a time. The detail toolbar
''' shows Inserisci for a new flavour (set by aggiungi) or Aggiorna for an edit (set by dettagli).
''' Annulla only clears the grid rows; the database is untouched, and Aggiorna on the grid toolbar
''' reloads them.
''' </summary>
Public Class view_aromi

    '**************************************************************************
    ' variabili usate per il salvataggio dei dati
    '**************************************************************************
    Private info As model_aromi
    ''' <summary>
    ''' One manager serves the whole life of the form. Every operation opens and closes the
    ''' connection itself, and FormClosed closes it again and drops the reference, so nothing may
    ''' use mng after the form has closed.
    ''' </summary>
    Private mng As New manager_bancadati
    ''' <summary>
    ''' When True, pressing Enter in the grid sets DialogResult to OK, which closes the form if it
    ''' was shown modally. It defaults to False, so Enter does nothing unless the caller sets it
    ''' before showing the form.
    ''' </summary>
    Public attivadoppoclick As Boolean
    '************************************************************
    ' funzione che serve per impostare le proprietà del form
    '************************************************************
    Private Sub imposta_form()
        Try
            '**************************************************************************
            ' impostazioni per il ridimensionamento
            '**************************************************************************
            Me.Width = 451
            ' These 451 x 451 bounds override the designer size of 861 x 508. Because both panels
            ' are docked to fill just below, their designer locations and sizes have no effect at
            ' run time.
            Me.Height = 451

            '**************************************************************************
            ' imposta il form che contiene i dati con dock fill
            '**************************************************************************
            TableLayoutPanel1.Dock = DockStyle.Fill

            '**************************************************************************
            ' imposta il pannello con dock fill
            '**************************************************************************
            Panel1.Dock = DockStyle.Fill
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    '*****************************************************************************
    ' questa funzione serve a caricare i dati dal database
    '*****************************************************************************
    Private Sub carica()
        Try
            '********************************
            ' impongo di mettere il cursore su 
            ' clessidra
            '********************************
            Me.Cursor = Cursors.WaitCursor

            '*******************************************
            ' imposto il numero di righe a zero
            '*******************************************
            dtgrid.Rows.Clear()

            '*******************************************
            ' apro la connessione verso il database
            '*******************************************
            If mng.apri_connessione() Then
                ' The new list is replaced at once by the manager's result, which may be Nothing.
                Dim lista As New List(Of model_aromi)
                lista = mng.elenco_record_tabella_aromi
                ' The connection is closed before the grid is filled, so it is not held open while
                ' rows are added.
                mng.chiudi_connessione()

                ' A Nothing result is treated as a failure and the window closes. An empty list
                ' only leaves the grid empty and keeps the window open.
                If Not IsNothing(lista) Then
                    For t As Integer = 0 To lista.Count - 1
                        ' Column 0 is the hidden id and column 1 the name; the column is named
                        ' codice but is headed Denominazione. dettagli and elimina read the id
                        ' from column 0, and aggiorna_griglia writes the name into column 1.
                        dtgrid.Rows.Add(lista.Item(t).id_aroma, lista.Item(t).descrizione_aroma)
                    Next
                    lista = Nothing
                Else
                    ' Close is posted through BeginInvoke so it runs after Load or the current
                    ' click handler has returned, not from inside it.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            Else
                msg_Errore_connesione_database()
                ' The grid is left empty here, and the window closes once the current handler
                ' finishes.
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If

            '******************************************************
            ' faccio il focus sulla grisglia
            '******************************************************
            dtgrid.Focus()

            '*******************************
            ' reimposto il cousore normale
            '*******************************
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try
    End Sub

    '*****************************************************************************
    ' Questa funzione serve per preparare il sistema per 
    ' una eventuale aggiunta
    '*****************************************************************************
    Private Sub aggiungi()
        Try
            '*******************************************************************
            ' se serve, distruggi l'oggetto 'info'
            '*******************************************************************
            distruggi_oggetto_info()

            '*******************************************************************
            ' nascondi il form griglia
            '*******************************************************************
            nascondi_form_griglia()

            '*******************************************************************
            ' visualizza il form di inserimento
            '*******************************************************************
            visualizza_form_dettagli()

            '*******************************************************************
            ' visualizza il bottone "inserisci"
            '*******************************************************************
            visualizza_bottone_inserisci()

            '*******************************************************************
            ' nascondi il bottone "modifica"
            '*******************************************************************
            nascondi_bottone_modifica()

            '*******************************************************************
            ' ripulisci tutti i campi
            '*******************************************************************
            azzera_campi()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub


    '***************************************************************************
    ' questa funzione serve per inserire un record sul database
    '****************************************************************************
    Private Sub inserisci()
        Try
            '********************************************************************
            ' instanzio l'oggetto info
            '********************************************************************
            If IsNothing(info) Then
                ' A fresh model is created here because aggiungi and every successful insert set
                ' info to Nothing. After setta_oggetto copies the name, the id is not taken from
                ' the grid. It is read from counter 8 inside the transaction and confirmed before
                ' the record is written, so the database row and the new grid row carry the same
                ' id.
                info = New model_aromi
            End If

            '*******************************************************
            ' setto le property del model
            '*******************************************************
            If setta_oggetto() Then

                '***********************************************
                ' apro la connessione verso il database
                '***********************************************
                If mng.apri_connessione Then
                    '****************************************************************
                    ' avvio la transazione sul database
                    '****************************************************************
                    mng.inizia_transazione()

                    '*************************************************************
                    ' ricavo il prossimo id disponibile dalla tabella contatori
                    '*************************************************************
                    info.id_aroma = mng.recupera_ultimo_contatore_record(8)

                    '*************************************************************
                    ' confermo il contatore
                    '*************************************************************
                    If Not mng.conferma_ultimo_contatore_record(8, info.id_aroma) Then
                        ' If the counter cannot be confirmed, no insert is attempted, the error is
                        ' shown and the window is disposed.
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If

                    '*******************************************************************
                    ' inserici il record sul database
                    '*******************************************************************
                    ' The commit comes before the success message and the grid row, so
                    ' neither is shown unless the record has been committed.
                    If mng.inserimento_record_tabella_aromi(info) AndAlso mng.conferma_transazione() Then

                        '*******************************************************************
                        ' visualizza dialogo fine procedura okay
                        '*******************************************************************
                        ProceduraOk()

                        '*******************************************************************
                        ' inserisci la riga appena inserita sul database, sulla griglia
                        '*******************************************************************
                        inserisci_griglia()

                        '*******************************************************************
                        ' ripulisci tutti i campi
                        '*******************************************************************
                        azzera_campi()

                        '*******************************************************
                        ' distruggi l'oggetto 'info'
                        '*******************************************************
                        distruggi_oggetto_info()
                        ' inserisci_griglia reads info, so distruggi_oggetto_info must
                        ' stay after it. The detail view stays open with an empty field, so
                        ' several flavours can be entered one after another.
                        '*******************************************'
                        ' chiudi la connessione verso 
                        ' il database
                        '*******************************************'
                        mng.chiudi_connessione()
                    Else
                        ' A failed insert or commit ends here: the connection is closed (the
                        ' transaction rolled back), the error is shown and the window is disposed.
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If
                Else
                    ' No transaction has been started on this path.
                    distruggi_oggetto_info()
                    msg_Errore_connesione_database()
                    Me.Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            mng.chiudi_connessione()
            Me.Dispose()
        End Try
    End Sub

    '***************************************************************************
    ' questa funzione serve per aggiornare un record sul database
    '****************************************************************************
    Private Sub aggiorna()
        ' This relies on info already holding the record loaded by dettagli, whose id is used for
        ' the update. The Aggiorna button is visible only after dettagli, and Indietro hides the
        ' detail view. Unlike inserisci, no transaction is opened here.
        Try
            '*******************************************************
            ' setto le property del model
            '*******************************************************
            If setta_oggetto() Then

                '***********************************************
                ' apro la connessione verso il database
                '***********************************************
                If mng.apri_connessione Then

                    '*******************************************************************
                    ' aggiorno il record sul database
                    '*******************************************************************
                    If mng.aggiornamento_record_tabella_aromi(info) Then

                        '*******************************************************************
                        ' visualizza dialogo fine procedura okay
                        '*******************************************************************
                        ProceduraOk()

                        '*******************************************************************
                        ' nascondi il form dettagli
                        '*******************************************************************
                        nascondi_form_dettagli()

                        '*******************************************************************
                        ' visualizza il form griglia
                        '*******************************************************************
                        visualizza_form_griglia()

                        '*******************************************************************
                        ' aggiorna la riga sulla griglia
                        '*******************************************************************
                        aggiorna_griglia()

                        '*******************************************************
                        ' distruggi l'oggetto 'info'
                        '*******************************************************
                        distruggi_oggetto_info()

                        '*******************************************'
                        ' chiudi la connessione verso 
                        ' il database
                        '*******************************************'
                        mng.chiudi_connessione()

                    Else
                        ' On failure the window is disposed after the error is shown, so any
                        ' unsaved text is lost.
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

    '***************************************************************************
    ' questa funzione serve per aggiornare un record nella griglia
    '****************************************************************************
    Private Sub aggiorna_griglia()
        Try
            ' This writes to the row of the current cell, which must still be the row chosen in
            ' dettagli; the grid stays hidden while editing, so the selection cannot move. The
            ' text written is the same text setta_oggetto saved.
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdenominazione.Text
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    '***************************************************************************
    ' questa funzione serve per inserire un record nella griglia
    '****************************************************************************
    Private Sub inserisci_griglia()
        ' This reads info, so it must run before info is set to Nothing.
        Try
            '*****************************************
            ' inserisci la riga sulla griglia
            '*****************************************
            dtgrid.Rows.Add(info.id_aroma, info.descrizione_aroma)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    '*****************************************
    ' visualizza i dettagli di un aroma
    '*****************************************
    Private Sub dettagli()
        ' With no rows there is no current cell, and the RowCount check avoids reading one. Only
        ' the id is taken from the grid; the name shown in the detail field is reloaded from the
        ' database.
        Try
            '*******************************************************************
            ' controllo se ci sono righe da visualizzare
            '*******************************************************************
            If dtgrid.RowCount > 0 Then

                '*******************************************************************
                ' apro la connessione verso il database
                '*******************************************************************
                If mng.apri_connessione Then

                    '*******************************************************
                    ' instanzio l'oggetto info
                    '*******************************************************
                    info = New model_aromi

                    '*******************************************************
                    ' setto le informazioni di quanto lavoro devo fare
                    '*******************************************************
                    info.id_aroma = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)

                    '*******************************************************************
                    ' ricavo i dati del record dal database
                    '*******************************************************************
                    info = mng.dettagli_record_tabella_aromi(info)

                    ' A Nothing result disposes the window without any message.
                    If Not IsNothing(info) Then
                        '*******************************************************************
                        ' visualizza il form dettagli
                        '*******************************************************************
                        visualizza_form_dettagli()

                        '*******************************************************************
                        ' nascondi il form griglia
                        '*******************************************************************
                        nascondi_form_griglia()

                        '*******************************************************************
                        ' nascondi il bottone "inserisci"
                        '*******************************************************************
                        nascondi_bottone_inserisci()

                        '*******************************************************************
                        ' visualizza il bottone "modifica"
                        '*******************************************************************
                        visualizza_bottone_modifica()

                        '*******************************************************************
                        ' setto i campi del form con quanto contenuto nel model
                        '*******************************************************************
                        setta_campi()

                        '*******************************************************************
                        ' chiudi la connessione verso il database
                        '*******************************************************************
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

    '*****************************************
    ' elimina la riga attualmente selezionata
    '*****************************************
    Private Sub elimina()
        ' The id is read from the current row, and on success that same row is removed, so the
        ' selection must not change between the two steps.
        Try
            '*******************************************************************
            ' controllo se ci sono righe da eliminare
            '*******************************************************************
            If dtgrid.RowCount > 0 Then

                '***************************************************************
                ' chiedo conferma su quello che vado a fare
                '***************************************************************
                Dim res As DialogResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                ' The dialog offers only Yes and No, so any result other than No goes on to
                ' delete.
                If res = Windows.Forms.DialogResult.No Then Exit Sub

                '*******************************************************
                ' instanzio l'oggetto info
                '*******************************************************
                info = New model_aromi

                '*******************************************************
                ' setto le informazioni di quanto lavoro devo fare
                '*******************************************************
                info.id_aroma = CInt(dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value)

                '*******************************************************
                ' apro la connessione verso il database
                '*******************************************************
                If mng.apri_connessione Then
                    '*******************************************************************
                    ' elimino il record sul database
                    '*******************************************************************
                    If mng.elimina_record_tabella_aromi(info) Then
                        '*******************************************************************
                        ' visualizza dialogo fine procedura okay
                        '*******************************************************************
                        ProceduraOk()

                        '*******************************************************************
                        ' elimino la riga dalla griglia
                        '*******************************************************************
                        dtgrid.Rows.Remove(dtgrid.CurrentRow)

                        '*******************************************************
                        ' distruggo l'oggetto info
                        '*******************************************************
                        distruggi_oggetto_info()

                        '*******************************************************
                        ' chiudo la connessione con il database
                        '*******************************************************
                        mng.chiudi_connessione()
                    Else
                        ' Unlike the other operations, a failed delete leaves the window open.
                        ' Only a failed connection disposes it.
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
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    '*******************************************************
    ' pulisce i campi del form
    '*******************************************************
    Private Sub azzera_campi()
        Try
            txtdenominazione.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub


    '*******************************************************
    ' setta i campi del form con quanto letto dal database
    '*******************************************************
    Private Sub setta_campi()
        Try
            txtdenominazione.Text = info.descrizione_aroma
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    '****************************************************************
    ' setta l'oggetto info che poi salverò sul database
    '****************************************************************
    Private Function setta_oggetto() As Boolean
        ' False is returned only if the assignment throws, for example when info is Nothing. An
        ' empty name is accepted; its length is limited only by the text box MaxLength of 250.
        Dim res As Boolean = False
        Try
            info.descrizione_aroma = txtdenominazione.Text
            res = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
        Return res
    End Function


    '**************************************************************************
    ' visualizza il form griglia
    '**************************************************************************
    Private Sub visualizza_form_griglia()
        Panel1.Visible = True
    End Sub
    '**************************************************************************
    ' nasconde il form griglia
    '**************************************************************************
    Private Sub nascondi_form_griglia()
        Panel1.Visible = False
    End Sub

    '**************************************************************************
    ' visualizza il form dettagli
    '**************************************************************************
    Private Sub visualizza_form_dettagli()
        TableLayoutPanel1.Visible = True
    End Sub

    '**************************************************************************
    ' nasconde il form dettagli
    '**************************************************************************
    Private Sub nascondi_form_dettagli()
        TableLayoutPanel1.Visible = False
    End Sub

    '************************************************************************************
    ' questa funzione serve per visualizzare il bottone "inserisci" 
    '************************************************************************************
    Private Sub visualizza_bottone_inserisci()
        tlsinserisci.Visible = True
    End Sub


    '************************************************************************************
    ' questa funzione serve per nascondere il bottone "inserisci" 
    '************************************************************************************
    Private Sub nascondi_bottone_inserisci()
        tlsinserisci.Visible = False
    End Sub

    '************************************************************************************
    ' questa funzione serve per visualizzare il bottone "modifica" 
    '************************************************************************************
    Private Sub visualizza_bottone_modifica()
        tlsmodifica.Visible = True
    End Sub

    '************************************************************************************
    ' questa funzione serve per nascondere il bottone "modifica" 
    '************************************************************************************
    Private Sub nascondi_bottone_modifica()
        tlsmodifica.Visible = False
    End Sub

    '*************************************************
    ' questa funzione distrugge l'oggetto info
    '*************************************************
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub

    '**************************************************************************
    ' torna indiestro, dalla visualizzazione del dettaglio, all'elenco aromi
    '**************************************************************************
    Private Sub tlsindietro_Click(sender As System.Object, e As System.EventArgs) Handles tlsindietro.Click
        ' The text box is not cleared here. aggiungi clears it, and dettagli overwrites it.
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub

    '*******************************************************
    ' salva il dettaglio dell'aroma
    '*******************************************************
    Private Sub tlsinserisci_Click(sender As System.Object, e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub

    ''' <summary>
    ''' This button and the reload button on the grid toolbar are both captioned Aggiorna. This one
    ''' saves the edited name, and the other reloads the list.
    ''' </summary>
    Private Sub tlsmodifica_Click(sender As System.Object, e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub

    '*******************************************************************
    ' intercettazione bottoni toolbar
    '*******************************************************************
    Private Sub tlsnuovo_Click(sender As Object, e As EventArgs) Handles tlsnuovo.Click
        '*******************************************************************
        ' aggiungi un nuovo aroma
        '*******************************************************************
        aggiungi()
    End Sub

    ''' <summary>
    ''' This opens the detail view for the current row, if the grid has any rows.
    ''' </summary>
    Private Sub tlsdettagli_Click(sender As Object, e As EventArgs) Handles tlsdettagli.Click
        '*******************************************************************
        ' visualizza i dettagli di un aroma
        '*******************************************************************
        dettagli()
    End Sub

    ''' <summary>
    ''' This asks for confirmation before deleting the current row.
    ''' </summary>
    Private Sub tlselimina_Click(sender As Object, e As EventArgs) Handles tlselimina.Click
        '*******************************************************************
        ' elimina un aroma
        '*******************************************************************
        elimina()
    End Sub

    ''' <summary>
    ''' This reloads the list from the database, discarding every row in the grid, including rows
    ''' hidden by Annulla.
    ''' </summary>
    Private Sub tlsricarica_Click(sender As Object, e As EventArgs) Handles tlsricarica.Click
        '*******************************************************************
        ' ricarico gli aromi
        '*******************************************************************
        carica()
    End Sub

    '*******************************************************************
    ' intercettazione form load, closed
    '*******************************************************************
    Private Sub view_aromi_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Each operation has already closed its own connection, so this close also covers a form
        ' shut while a connection was still open. After this, mng is Nothing.
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub

    ''' <summary>
    ''' The view visibility is set before loading, so a failed load that closes the window never
    ''' shows the detail view.
    ''' </summary>
    Private Sub view_aromi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '**************************************************************************
        ' imposta proprietà del form
        '**************************************************************************
        imposta_form()

        '**************************************************************************
        ' visualizza form dell'elenco
        '**************************************************************************
        visualizza_form_griglia()

        '**************************************************************************
        ' nasconde il form di inserimento
        '**************************************************************************
        nascondi_form_dettagli()

        '**************************************************************************
        ' carica l'elenco di tutti gli aromi
        '**************************************************************************
        carica()
    End Sub

    Private Sub dtgrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick

    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        ' Only Enter is handled. Clicks and double clicks on the grid do nothing.
        If Me.attivadoppoclick = True Then
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                '***************************************************************************************
                ' setto proprietà del click
                '***************************************************************************************
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    '*******************************************************************
    ' intercettazione bottoni toolbar
    '*******************************************************************
    Private Sub tlspulisci_Click(sender As Object, e As EventArgs) Handles tlspulisci.Click
        '*******************************************************************
        ' ripulisce la griglia dalle righe
        '*******************************************************************
        dtgrid.Rows.Clear()
    End Sub
End Class
