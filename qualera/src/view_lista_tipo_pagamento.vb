' Shows records loaded through mng in a grid and lets the user create, view, edit and delete them
' by swapping the grid panel (Panel1) with a details panel (TableLayoutPanel1). The shared field
' info holds the record being worked on. dettagli fills it from the database and copies it into
' the inputs, setta_oggetto copies the inputs back, and inserisci or aggiorna write it, after
' which it is set to Nothing. Each database step opens the connection through mng, does its work
' and closes it. A failed connection or write disposes the form. When attivadoppoclick is True,
' double-clicking a row or pressing Enter in the grid sets DialogResult to OK.
Imports ixtelio
Public Class view_lista_tipo_pagamento
    ''' <summary>
    ''' When True, a double-click or Enter on a non-empty grid sets DialogResult to OK. When False,
    ''' those gestures do nothing.
    ''' </summary>
    Public attivadoppoclick As Boolean
    ''' <summary>
    ''' Nothing whenever no record is being edited. aggiorna exits at once if it is Nothing, so an
    ''' update needs dettagli to have filled it first.
    ''' </summary>
    Dim info As model_tipi_pagamenti
    ''' <summary>
    ''' Created together with the form and set to Nothing in FormClosed, so no database method can
    ''' run after the form closes.
    ''' </summary>
    Dim mng As New manager_bancadati


#Region "FORM"
    ''' <summary>
    ''' Both panels are docked to fill the same area, so only their Visible flags decide which one
    ''' the user sees.
    ''' </summary>
    Private Sub imposta_form()
        Try
            Me.Width = 340
            Me.Height = 419

            TableLayoutPanel1.Dock = DockStyle.Fill
            Panel1.Dock = DockStyle.Fill

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid with id in column 0 and description in column 1. dettagli and elimina read
    ''' column 0 back as the record key.
    ''' </summary>
    Private Sub carica()
        Try
            Cursor = Cursors.WaitCursor
            dtgrid.Rows.Clear()

            If mng.apri_connessione = True Then
                Dim stati_aziende As List(Of model_tipi_pagamenti)
                stati_aziende = New List(Of model_tipi_pagamenti)
                stati_aziende = mng.elenco_record_tabella_tipi_pagamento
                ' The connection is closed as soon as the list is fetched, before the grid is
                ' filled.
                mng.chiudi_connessione()

                If IsNothing(stati_aziende) = False Then
                    Dim c As Integer
                    For c = 0 To stati_aziende.Count - 1
                        dtgrid.Rows.Add(stati_aziende(c).id_pagamento, stati_aziende(c).descrizione_pagamento)
                    Next
                    stati_aziende = Nothing

                Else
                    ' Close is queued with BeginInvoke rather than called directly, so it runs
                    ' after the current handler, such as Load, has returned.
                    Me.BeginInvoke(New MethodInvoker(AddressOf Me.close))

                End If

            Else
                msg_Errore_connesione_database()
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.close))

            End If
            dtgrid.Focus()
            Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.close))

        End Try
    End Sub
    ''' <summary>
    ''' Prepares a new entry: it drops any previous info, shows the details panel with only the
    ''' insert button, and blanks the inputs. info itself is created later, by inserisci.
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
    Private Sub inserisci()
        Try
            ' After aggiungi, info is Nothing, so a fresh object is created here to receive the
            ' input values.
            If IsNothing(info) = True Then info = New model_tipi_pagamenti

            ' When setta_oggetto returns False, for example because the mode combo is empty,
            ' nothing is written and the form stays open on the details panel.
            If setta_oggetto() = True Then
                If mng.apri_connessione = True Then

                    ' The counter read, its confirmation and the insert all run after this
                    ' transaction is opened.
                    mng.inizia_transazione()

                    ' The new id is read from counter 50 and must be confirmed with
                    ' conferma_ultimo_contatore_record before the insert. If confirmation fails,
                    ' the form is disposed without inserting.
                    info.id_pagamento = mng.recupera_ultimo_contatore_record(50)
                    If mng.conferma_ultimo_contatore_record(50, info.id_pagamento) = False Then
                        mng.chiudi_connessione()
                        distruggi_oggetto_info()
                        ProceduraKO()
                        Me.Dispose()
                        Exit Sub
                    End If


                    If mng.inserimento_record_tabella_tipi_pagamento(info) = True Then
                        ProceduraOk()
                        ' inserisci_griglia reads info, so it has to run before
                        ' distruggi_oggetto_info clears it. The form stays on the details panel
                        ' with blank fields, ready for another entry.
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
            mng.chiudi_connessione()
            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Saves edits to the record loaded by dettagli. On success it returns to the grid and patches
    ''' the current row in place instead of reloading everything.
    ''' </summary>
    Private Sub aggiorna()
        Try
            If IsNothing(info) = True Then Exit Sub
            If setta_oggetto() = True Then
                If mng.apri_connessione = True Then
                    If mng.aggiornamento_record_tabella_tipi_pagamento(info) = True Then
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
            mng.chiudi_connessione()
            Me.Dispose()

        End Try
    End Sub
    Private Sub aggiorna_griglia()
        Try
            ' Writes only column 1 of the grid's current row, taking the text straight from the
            ' input. It relies on CurrentCell still being on the row that dettagli opened.
            dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value = txtdenominazione.Text

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try
    End Sub
    Private Sub inserisci_griglia()
        Try
            ' Appends the new row at the end of the grid, using the id assigned in inserisci.
            dtgrid.Rows.Add(info.id_pagamento, info.descrizione_pagamento)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Does nothing on an empty grid. Otherwise it reads the current row's id from column 0 and
    ''' loads the full record. If no record comes back, the form is disposed.
    ''' </summary>
    Private Sub dettagli()
        Try
            If dtgrid.RowCount > 0 Then
                If mng.apri_connessione = True Then
                    info = New model_tipi_pagamenti
                    info.id_pagamento = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                    ' The returned object replaces info, so the object built two lines up serves
                    ' only to carry the key.
                    info = mng.dettagli_record_tabella_tipi_pagamento(info)
                    If IsNothing(info) = False Then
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
            mng.chiudi_connessione()
            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Answering No leaves everything unchanged. Unlike the other operations, a failed delete keeps
    ''' the form open and the row in the grid.
    ''' </summary>
    Private Sub elimina()
        Try
            If dtgrid.RowCount > 0 Then
                Dim yesno As DialogResult
                yesno = MessageBox.Show("Sei sicuro di voler eliminare la voce selezionata?", "DrateZo", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                If yesno = DialogResult.No Then Exit Sub

                info = New model_tipi_pagamenti
                info.id_pagamento = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value

                If mng.apri_connessione = True Then
                    If mng.elimina_record_tabella_tipi_pagamento(info) = True Then
                        ProceduraOk()
                        ' Removes the grid row only after the database delete has succeeded, so
                        ' the grid and the table stay in step.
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
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            mng.chiudi_connessione()
            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Blanks all fourteen inputs: the description, the mode combo, six day boxes and six rata
    ''' boxes.
    ''' </summary>
    Private Sub azzera_campi()
        Try
            txtdenominazione.Text = ""
            ComboBox1.Text = ""
            txtg1.Text = ""
            txtg2.Text = ""
            txtg3.Text = ""
            txtg4.Text = ""
            txtg5.Text = ""
            txtg6.Text = ""
            txtr1.Text = ""
            txtr2.Text = ""
            txtr3.Text = ""
            txtr4.Text = ""
            txtr5.Text = ""
            txtr6.Text = ""


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Numeric fields of info are assigned to Text through implicit conversion to string, so a
    ''' stored 0 shows as "0" rather than blank.
    ''' </summary>
    Private Sub setta_campi()
        Try
            txtdenominazione.Text = info.descrizione_pagamento
            ComboBox1.Text = info.descrizione_pagamento_fe
            txtg1.Text = info.giorni1
            txtg2.Text = info.giorni2
            txtg3.Text = info.giorni3
            txtg4.Text = info.giorni4
            txtg5.Text = info.giorni5
            txtg6.Text = info.giorni6
            txtr1.Text = info.rata1
            txtr2.Text = info.rata2
            txtr3.Text = info.rata3
            txtr4.Text = info.rata4
            txtr5.Text = info.rata5
            txtr6.Text = info.rata6


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' Only ComboBox1 is mandatory, so the description may be saved empty. Any day or rata box
    ''' whose text is not numeric is stored as 0. For example, "30" in txtg2 gives giorni2 = 30,
    ''' while "" or "abc" gives 0. An exception disposes the form and returns False.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        Dim ritorno As Boolean = False

        Try
            If ComboBox1.Text = "" Then
                MsgBox("Campo modalità pagamento obbligatoria", MsgBoxStyle.Exclamation, "Messaggio")
                Return ritorno
            End If

            info.descrizione_pagamento = txtdenominazione.Text
            info.descrizione_pagamento_fe = ComboBox1.Text

            If IsNumeric(txtg1.Text) = True Then info.giorni1 = txtg1.Text Else info.giorni1 = 0
            If IsNumeric(txtg2.Text) = True Then info.giorni2 = txtg2.Text Else info.giorni2 = 0
            If IsNumeric(txtg3.Text) = True Then info.giorni3 = txtg3.Text Else info.giorni3 = 0
            If IsNumeric(txtg4.Text) = True Then info.giorni4 = txtg4.Text Else info.giorni4 = 0
            If IsNumeric(txtg5.Text) = True Then info.giorni5 = txtg5.Text Else info.giorni5 = 0
            If IsNumeric(txtg6.Text) = True Then info.giorni6 = txtg6.Text Else info.giorni6 = 0

            ' The text-to-number conversion follows the current culture. The KeyPress handlers
            ' below replace a typed "." with "," in the rata boxes only.
            If IsNumeric(txtr1.Text) = True Then info.rata1 = txtr1.Text Else info.rata1 = 0
            If IsNumeric(txtr2.Text) = True Then info.rata2 = txtr2.Text Else info.rata2 = 0
            If IsNumeric(txtr3.Text) = True Then info.rata3 = txtr3.Text Else info.rata3 = 0
            If IsNumeric(txtr4.Text) = True Then info.rata4 = txtr4.Text Else info.rata4 = 0
            If IsNumeric(txtr5.Text) = True Then info.rata5 = txtr5.Text Else info.rata5 = 0
            If IsNumeric(txtr6.Text) = True Then info.rata6 = txtr6.Text Else info.rata6 = 0

            ritorno = True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try

        Return ritorno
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
    ''' Only clears the reference. The IsNothing test does not change the outcome, because assigning
    ''' Nothing to Nothing is harmless.
    ''' </summary>
    Private Sub distruggi_oggetto_info()
        If IsNothing(info) = False Then
            info = Nothing
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Drops info, closes the connection and then releases mng, so no later call can reach the
    ''' database through this form.
    ''' </summary>
    Private Sub lista_tipo_pagamento_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        distruggi_oggetto_info()
        mng.chiudi_connessione()
        mng = Nothing
    End Sub
    ''' <summary>
    ''' Sizes and docks the panels, starts on the grid view with details hidden, and only then loads
    ''' the data.
    ''' </summary>
    Private Sub lista_tipo_pagamento_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        imposta_form()
        visualizza_form_griglia()
        nascondi_form_dettagli()
        carica()

    End Sub
    Private Sub tlsinserisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsinserisci.Click
        inserisci()
    End Sub
    Private Sub tlsmodifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsmodifica.Click
        aggiorna()
    End Sub
    Private Sub tlsdettagli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsdettagli.Click
        dettagli()
    End Sub
    Private Sub tlsnuovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsnuovo.Click
        aggiungi()
    End Sub
    Private Sub tlselimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlselimina.Click
        elimina()
    End Sub
    Private Sub tlsricarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsricarica.Click
        carica()
    End Sub
    Private Sub tlsindietro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsindietro.Click
        ' Discards unsaved edits by dropping info and returns to the grid. The input texts stay
        ' until the next azzera_campi or setta_campi.
        distruggi_oggetto_info()
        visualizza_form_griglia()
        nascondi_form_dettagli()
    End Sub
    Private Sub dtgrid_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub
    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        If dtgrid.RowCount > 0 Then
            ' Setting DialogResult closes the form when it was opened with ShowDialog, ending it
            ' with OK.
            If attivadoppoclick = True Then Me.DialogResult = DialogResult.OK
        End If
    End Sub
    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    ' Marks Enter as handled by this handler before the dialog result is set.
                    e.Handled = True
                    Me.DialogResult = DialogResult.OK
                End If
            End If

        End If
    End Sub


    ''' <summary>
    ''' A typed "." becomes "," so decimal rata amounts use a comma. The day boxes have no such
    ''' handler.
    ''' </summary>
    Private Sub txtr1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtr1.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub txtr2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtr2.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub txtr3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtr3.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub txtr4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtr4.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub txtr5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtr5.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub
    Private Sub txtr6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtr6.KeyPress
        If e.KeyChar = "." Then e.KeyChar = ","
    End Sub

    Private Sub tlspulisci_Click(sender As Object, e As EventArgs) Handles tlspulisci.Click
        ' Empties only the visible grid and deletes nothing. tlsricarica, which calls carica,
        ' fills it again from the database.
        dtgrid.Rows.Clear()
    End Sub
End Class
