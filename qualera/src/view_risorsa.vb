''' <summary>
''' Keeps a list of resource records (an id and a description) in a grid and lets the user add,
''' edit, view and delete them through a manager object that opens and closes a database connection
''' around each operation. The form switches between two views: Panel1 holds the grid, and
''' TableLayoutPanel1 holds the description field with either the insert or the modify button shown.
''' The field info carries the record from aggiungi or dettagli to the later inserisci or aggiorna,
''' and is set back to Nothing after each operation. Most failures show a message and dispose the
''' whole form. When attivadoppoclick is set, a double-click or Enter on a non-empty grid closes the
''' form with DialogResult.OK.
''' </summary>
Public Class view_risorsa

    'dichiarazione modello
    Dim info As model_risorsa

    'dichiarazione bancadati     
    Dim mng As New manager_bancadati

    'visualizza o no cliccando 2 volte
    Public attivadoppoclick As Boolean

#Region "PROPRIETA"

#Region "form impostazioni"
    ''' <summary>
    ''' Both panels are docked to fill the same client area, so only the Visible flags set by the
    ''' helpers below decide which view the user sees.
    ''' </summary>
    Private Sub imposta_form()
        Try
            '///////////////////////////////////////////////////////////////////////////////////////
            Width = 340
            Height = 419

            TableLayoutPanel1.Dock = DockStyle.Fill

            Panel1.Dock = DockStyle.Fill
            '////////////////////////////////////////////////////////////////////////////////////////
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' A layout error disposes the form rather than leaving it half configured.
            Dispose()
        End Try
    End Sub
#End Region

#Region "camposcelto"
    ''' <summary>
    ''' The connection is closed and mng is set to Nothing, so no code may use mng after the form
    ''' has closed.
    ''' </summary>
    Private Sub view_risorsa_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()                 'distrugsse id oggetto bancari
        mng.chiudi_connessione()
        mng = Nothing
    End Sub
#End Region

#End Region

#Region "BANCA DATI"

#Region "caricamento"
    ''' <summary>
    ''' Rebuilds the grid from scratch and closes the connection before filling it, so the
    ''' connection is not held while rows are added. Each model becomes a row with the id in column
    ''' 0 and the description in column 1; dettagli and elimina read the id from column 0.
    ''' </summary>
    Private Sub carica()
        Try
            Cursor = Cursors.WaitCursor
            dtgrid.Rows.Clear()
            If mng.apri_connessione Then
                Dim lista As New List(Of model_risorsa)
                lista = mng.elenco_record_tabella_risorsa()
                mng.chiudi_connessione()

                ' A Nothing list is treated as a failure and closes the form, while an empty list
                ' just leaves the grid empty.
                If Not IsNothing(lista) Then
                    For i = 0 To lista.Count - 1
                        dtgrid.Rows.Add(lista(i).idrisorsa, lista(i).descrizionerisorsa)
                    Next
                    lista = Nothing
                Else
                    ' BeginInvoke posts Close to the message loop instead of calling it directly,
                    ' so the form closes only after the current handler, possibly Load, has
                    ' returned.
                    BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                End If
            Else
                function_dll.msg_Errore_connesione_database()
                BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            End If
            dtgrid.Focus()
            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try

    End Sub

#End Region

#Region "aggiunge"

    ''' <summary>
    ''' Prepares for a new record. Clearing info makes inserisci start from a fresh model. Showing
    ''' the insert button and hiding the modify button leaves inserisci as the save path.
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
            Dispose()
        End Try
    End Sub
#End Region

#Region "inserisce"
    Private Sub inserisci()
        Try
            ' info is normally Nothing here after aggiungi, so a new model is created and then
            ' filled from the text box by setta_oggetto.
            If IsNothing(info) Then
                info = New model_risorsa
            End If
            If setta_oggetto() Then
                If mng.apri_connessione() Then
                    '------------------------------------------------------------------------------'
                    '-----------------------------BLOCCO CONTATORE---------------------------------'
                    mng.inizia_transazione()
                    ' Inside the transaction the next id is read from counter 65 and then
                    ' confirmed with the same value. If confirmation fails, the connection is
                    ' closed and the form disposed before any row is written.
                    info.idrisorsa = mng.recupera_ultimo_contatore_record(65)               '
                    If Not mng.conferma_ultimo_contatore_record(65, info.idrisorsa) Then     '
                        mng.chiudi_connessione()                                            '
                        distruggi_oggetto_info()                                            '
                        ProceduraKO()                                                       '
                        Dispose()                                                           '
                        Exit Sub                                                            '
                    End If                                                                  '
                    '                                                                       '
                    '----------------------------------------------------------------------------'
                    If mng.inserimento_record_tabella_risorsa(info) Then
                        ' inserisci_griglia reads info, so it must run before
                        ' distruggi_oggetto_info clears it. The transaction is committed after
                        ' these steps. The detail view stays open with an empty field, so several
                        ' records can be entered one after another.
                        ProceduraOk()
                        inserisci_griglia()
                        azzera_campi()
                        distruggi_oggetto_info()
                        mng.conferma_transazione()
                        mng.chiudi_connessione()
                    Else
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Dispose()
                        Exit Sub
                    End If
                Else
                    distruggi_oggetto_info()
                    function_dll.msg_Errore_connesione_database()
                    Dispose()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' mng may already be Nothing if the form has closed, hence the check before closing
            ' the connection.
            If Not IsNothing(mng) Then mng.chiudi_connessione()
            Dispose()
        End Try
    End Sub

#End Region

#Region "aggiorna"

    ''' <summary>
    ''' Saves changes to the record loaded by dettagli; setta_oggetto writes the text into info,
    ''' which still carries the id read there. If info is Nothing, setta_oggetto returns False and
    ''' nothing reaches the database.
    ''' </summary>
    Private Sub aggiorna()
        Try
            If setta_oggetto() Then
                If mng.apri_connessione Then
                    If mng.aggiornamento_record_tabella_risorsa(info) Then
                        ProceduraOk()
                        nascondi_form_dettagli()
                        visualizza_form_griglia()
                        ' The grid is patched in place rather than reloaded, using the row that is
                        ' current, which is taken to be the one opened in dettagli.
                        aggiorna_griglia()
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        ProceduraKO()
                        Dispose()
                        Exit Sub
                    End If
                Else
                    function_dll.msg_Errore_connesione_database()
                    Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

#End Region

#Region "aggiorna griglia"

    Private Sub aggiorna_griglia()
        Try
            ' Column 1 holds the description; this throws if the grid has no current cell.
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdescrizione.Text


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub

#End Region

#Region "inserisci griglia"

    Private Sub inserisci_griglia()
        Try
            ' Appends a row from info, so info must still be set when this runs.
            dtgrid.Rows.Add(info.idrisorsa, info.descrizionerisorsa)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub
#End Region

#Region "dettagli"

    ''' <summary>
    ''' Loads the full record for the selected row. A model carrying only the id from column 0 is
    ''' passed to the manager, which returns the filled model or Nothing. On success info keeps the
    ''' record for aggiorna. A Nothing result disposes the form without a message.
    ''' </summary>
    Private Sub dettagli()
        Try
            ' With an empty grid the method does nothing.
            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione Then
                    info = New model_risorsa
                    info.idrisorsa = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                    info = mng.dettagli_record_tabella_risorsa(info)
                    If Not IsNothing(info) Then
                        visualizza_form_dettagli()
                        nascondi_form_griglia()
                        nascondi_bottone_inserisci()
                        visualizza_bottone_modifica()
                        setta_campi()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        Dispose()
                        Exit Sub
                    End If
                Else
                    function_dll.msg_Errore_connesione_database()
                    Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            If Not IsNothing(mng) Then mng.chiudi_connessione()
            Dispose()
        End Try
    End Sub

#End Region

#Region "elimna"

    Private Sub elimina()
        Try
            If dtgrid.RowCount > 0 Then
                Dim dResult As Windows.Forms.DialogResult
                ' Answering No exits before any model is built or connection opened.
                dResult = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If dResult = Windows.Forms.DialogResult.No Then Exit Sub
                info = New model_risorsa
                info.idrisorsa = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                If mng.apri_connessione() Then
                    ' A delete the manager rejects only shows ProceduraKO and keeps the form open,
                    ' unlike the other failure paths, which dispose it.
                    If mng.elimina_record_tabella_risorsa(info) Then
                        ProceduraOk()
                        ' CurrentRow is the row whose id was read from CurrentCell above, so the
                        ' grid and the table stay in step.
                        dtgrid.Rows.Remove(dtgrid.CurrentRow)
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                    Else
                        distruggi_oggetto_info()
                        mng.chiudi_connessione()
                        ProceduraKO()
                    End If
                Else
                    function_dll.msg_Errore_connesione_database()
                    Dispose()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub
#End Region

#End Region

#Region "oggetto info"
#Region "azzeracampiform"

    Private Sub azzera_campi()
        Try
            ' Clears the only input field, so the detail view starts empty for a new record.
            txtdescrizione.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub
#End Region

#Region "setta campi"

    Private Sub setta_campi()
        Try
            ' Requires info to be loaded; if it is Nothing, the exception path disposes the form.
            txtdescrizione.Text = info.descrizionerisorsa
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
    End Sub
#End Region

#Region "set valori oggetto"
#Region "setta oggetto"
    ''' <summary>
    ''' Returns True only when the description was copied into info. If info is Nothing, the
    ''' exception is caught, a message shown, the form disposed and False returned, so callers skip
    ''' the database work.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        Dim setta As Boolean = False
        Try
            info.descrizionerisorsa = txtdescrizione.Text
            setta = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Dispose()
        End Try
        Return setta
    End Function
#End Region
#End Region

#End Region

#Region "form visibili"

#Region "griglia"

    ''' <summary>
    ''' Panel1 is the grid view; every caller pairs showing one view with hiding the other.
    ''' </summary>
    Private Sub visualizza_form_griglia()
        Panel1.Visible = True
    End Sub

    Private Sub nascondi_form_griglia()
        Panel1.Visible = False
    End Sub
#End Region

#Region "dettagli"

    ''' <summary>
    ''' TableLayoutPanel1 is the detail view with the description field.
    ''' </summary>
    Private Sub visualizza_form_dettagli()
        TableLayoutPanel1.Visible = True
    End Sub

    Private Sub nascondi_form_dettagli()
        TableLayoutPanel1.Visible = False
    End Sub
#End Region

#End Region

#Region "bottoni visibili"
#Region "inserisci"
    ''' <summary>
    ''' The visible button chooses the save path: tlsinserisci leads to inserisci and tlsmodifica to
    ''' aggiorna.
    ''' </summary>
    Private Sub visualizza_bottone_inserisci()
        tlsinserisci.Visible = True
    End Sub

    Private Sub nascondi_bottone_inserisci()
        tlsinserisci.Visible = False
    End Sub
#End Region

#Region "modifica"
    Private Sub visualizza_bottone_modifica()
        tlsmodifica.Visible = True
    End Sub

    Private Sub nascondi_bottone_modifica()
        tlsmodifica.Visible = False
    End Sub
#End Region
#End Region

#Region "distruggi oggetto"
    ''' <summary>
    ''' A Nothing info marks that no record is being edited; inserisci then builds a new model.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If Not IsNothing(info) Then
            info = Nothing
        End If
    End Sub
#End Region

#Region "load"
    ''' <summary>
    ''' Layout is set first, then the grid view is shown and the data loaded.
    ''' </summary>
    Private Sub view_risorsa_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        carica()
    End Sub

#End Region

#Region "bottoni toolstrip"
#Region "inserisci"
    Private Sub tlsnuovo_Click(sender As System.Object, e As System.EventArgs) Handles tlsnuovo.Click
        aggiungi()
    End Sub
#End Region

#Region "modifica"
    Private Sub tlsmodifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub

#End Region

#Region "dettagli"
    Private Sub tlsdettagli_Click(sender As System.Object, e As System.EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub
#End Region

#Region "elimina"
    Private Sub tlselimina_Click(sender As System.Object, e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub
#End Region

#Region "ricarica"
    Private Sub tlsricarica_Click(sender As System.Object, e As System.EventArgs) Handles tlsricarica.Click
        carica()
    End Sub
#End Region

#Region "indietro"
    Private Sub tlsindietro_Click(sender As System.Object, e As System.EventArgs) Handles tlsindietro.Click
        ' Returns to the grid without saving. The text box keeps its contents until aggiungi or
        ' dettagli overwrites them.
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub
#End Region

#Region "inserisci"
    Private Sub tlsinserisci_Click(sender As System.Object, e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub
#End Region
#End Region

#Region "grid"

    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            ' Setting DialogResult closes a form shown as a dialog with OK, leaving the current
            ' row selected.
            If attivadoppoclick Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
    Private Sub dtgrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                If e.KeyCode = Keys.Enter Then
                    ' Handled stops the grid's own Enter handling, which would otherwise move the
                    ' selection to the next row before the form closes.
                    e.Handled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If
        End If
    End Sub
#End Region

#Region "pulisci"
    Private Sub tlspulisci_Click(sender As System.Object, e As System.EventArgs) Handles tlspulisci.Click
        ' Empties only the grid display and deletes no records; tlsricarica reloads them through
        ' carica.
        dtgrid.Rows.Clear()
    End Sub


#End Region


End Class
