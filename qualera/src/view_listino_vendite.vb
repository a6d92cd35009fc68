''' <summary>
''' Shows the sales price lists in a grid (id, description, markup, and an export checkbox) and
''' writes changes back through the shared mng manager. Loading fills the grid through carica, and
''' each finished cell edit saves the current row through aggiorna. A toolbar button applies the
''' row's markup to articles inside a transaction, and another exports the checked lists to XML. The
''' aggiorna and aggiorna_prezzi methods create inf, setta_oggetto fills it from the current row,
''' and distruggi_oggetto clears it. Every operation opens and closes its own connection. When
''' attivadoppoclick is set, double-click or Enter sets DialogResult to OK so the caller can read
''' the chosen row.
''' </summary>
Public Class view_listino_vendite

    ''' <summary>
    ''' Set by the caller before showing the form; when True, double-click or Enter on a non-empty
    ''' grid sets DialogResult to OK, which closes a modally shown form.
    ''' </summary>
    Public attivadoppoclick As Boolean
    Dim mng As New manager_bancadati
    ''' <summary>
    ''' Record being written; it exists only between its creation in aggiorna or aggiorna_prezzi and
    ''' the distruggi_oggetto call that follows each outcome.
    ''' </summary>
    Dim inf As model_listino_vendite

    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim connessione As Boolean
            connessione = mng.apri_connessione

            If connessione = True Then
                Dim lista As New List(Of model_listino_vendite)
                lista = New List(Of model_listino_vendite)


                ' The connection is closed right after the read, so filling the grid does not hold
                ' it open.
                lista = mng.elenco_record_tabella_listino_vendite()
                mng.chiudi_connessione()

                Dim i As Integer

                ' Clearing first keeps a reload from duplicating rows.
                dtgrid.Rows.Clear()
                If Not IsNothing(lista) Then

                    For i = 0 To lista.Count - 1

                        ' The fourth value starts every export checkbox unchecked.
                        dtgrid.Rows.Add(lista(i).id_listino, lista(i).descrizione_listino, lista(i).ricarico, False)
                    Next
                    lista = Nothing
                Else
                    ' A Nothing list is treated as a failed read; the close is posted so it runs
                    ' after the Load handler returns instead of in the middle of it.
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
    ''' Copies description and markup of the current row into inf, which the caller must already
    ''' have created with its id set. Returns False only when an exception occurred, after the form
    ''' has been disposed.
    ''' </summary>
    Private Function setta_oggetto() As Boolean
        setta_oggetto = False
        Try

            inf.descrizione_listino = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value
            ' Any non-numeric markup, such as empty or text, is replaced by 1 in the cell itself,
            ' so the grid shows the value that is saved.
            If Not IsNumeric(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value) Then

                dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = 1
            End If
            inf.ricarico = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
            setta_oggetto = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()

        End Try
        Return setta_oggetto
    End Function

    ''' <summary>
    ''' Saves the current row after each edit; Validate commits a pending edit first. Success is
    ''' silent, while failure reports the error and disposes the form.
    ''' </summary>
    Private Sub aggiorna()
        Me.Validate()
        Try

            Dim connessione As Boolean
            connessione = mng.apri_connessione

            If connessione = True Then

                inf = New model_listino_vendite

                ' Column 0 identifies which record the update targets.
                inf.id_listino = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                ' The connessione flag is reused here to hold the result of setta_oggetto.
                connessione = setta_oggetto()
                If connessione = True Then

                    Dim esito As Boolean


                        esito = mng.aggiornamento_record_tabella_listino_vendite(inf)


                    If esito = True Then
                        distruggi_oggetto()
                        mng.chiudi_connessione()

                    Else


                        distruggi_oggetto()
                        ProceduraKO()
                        mng.chiudi_connessione()

                        Me.Dispose()
                        Exit Sub
                    End If

                Else
                    mng.chiudi_connessione()
                    ' setta_oggetto has already shown its error and disposed the form on this
                    ' path.
                    distruggi_oggetto()

                End If

            Else
                msg_Errore_connesione_database()
            
                Me.Dispose()
                Exit Sub
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            mng.chiudi_connessione()
            Me.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' The IsNothing check makes repeated calls harmless, as in FormClosed after an operation has
    ''' already cleared inf.
    ''' </summary>
    Private Sub distruggi_oggetto()
        If Not IsNothing(inf) Then
            inf = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Works on the current row like aggiorna, but updates the articles of that price list inside a
    ''' transaction. conferma_transazione is reached only when the update returned True; the failure
    ''' paths close the connection without confirming.
    ''' </summary>
    Private Sub aggiorna_prezzi()
        Me.Validate()
        Try

            Dim connessione As Boolean
            connessione = mng.apri_connessione

            If connessione = True Then


                ' ''APERTURA TRANSAZIONE
                Dim esito As Boolean
                ' The transaction is started on the connection just opened, so it must follow
                ' apri_connessione.
                esito = mng.inizia_transazione()

                If esito = True Then

                    inf = New model_listino_vendite

                    inf.id_listino = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
                    esito = setta_oggetto()
                    If esito = True Then

                        ' connessione is reused as the result flag of the article update.
                        connessione = mng.aggiornamento_record_tabella_articoli_listino_vendite(inf)
                        If connessione = True Then

                            ''conferma transazione
                            If mng.conferma_transazione = True Then
                                distruggi_oggetto()
                                ProceduraOk()
                                mng.chiudi_connessione()
                            Else
                                distruggi_oggetto()
                                ProceduraKO()
                                mng.chiudi_connessione()

                                Me.Dispose()
                                Exit Sub
                            End If

                        Else

                            distruggi_oggetto()
                            ProceduraKO()
                            mng.chiudi_connessione()

                            Me.Dispose()
                            Exit Sub
                        End If
                    Else
                        distruggi_oggetto()
                        mng.chiudi_connessione()
                    End If
                Else
                    distruggi_oggetto()
                    mng.chiudi_connessione()

                    Me.Dispose()
                    Exit Sub
                End If

            Else
                msg_Errore_connesione_database()
                Me.Dispose()
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            mng.chiudi_connessione()
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when at least one row has its column 3 checkbox ticked. It scans every row
    ''' without stopping early, and an empty grid gives False.
    ''' </summary>
    Private Function listino_selezionato() As Boolean
        listino_selezionato = False
        Try
            Dim selezionato As Boolean = False

            For i As Integer = 0 To Me.dtgrid.RowCount - 1
                If Me.dtgrid.Item(3, i).Value = True Then
                    selezionato = True

                End If

            Next
            listino_selezionato = selezionato
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
            Exit Function

        End Try
       
        Return listino_selezionato
    End Function

    Private Sub esporta_xml()
        ' Validate commits a checkbox that has just been ticked, so the check below sees it.
        Me.Validate()
        Try
            Dim selezionato As Boolean = False

            For i As Integer = 0 To Me.dtgrid.RowCount - 1
                If Me.dtgrid.Item(3, i).Value = True Then
                    selezionato = True

                End If

            Next
            ' Nothing is opened when no list is checked; the user is told and the method returns.
            If listino_selezionato() = False Then
                MsgBox("Specificare almeno un listino da esportare", MsgBoxStyle.Exclamation, "DrateZo")
                Exit Sub
            End If

            Dim connessione As Boolean
            connessione = mng.apri_connessione

            If connessione = True Then

                ' The whole grid is handed to the manager, which decides from it what to export.
                If mng.esporta_listino_vendite_xml(dtgrid) = True Then

                    ProceduraOk()

                Else

                    ProceduraKO()
                End If

                ' Reached after both outcomes, so the connection is closed whether the export
                ' succeeded or not.
                mng.chiudi_connessione()

            Else
                msg_Errore_connesione_database()
                Me.Dispose()
                Exit Sub

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            mng.chiudi_connessione()
            Me.Dispose()
            Exit Sub
        End Try
    End Sub

    Private Sub view_listino_vendite_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closes the connection when the form is closed. Dispose does not raise FormClosed, so the
        ' early Dispose calls close it themselves first.
        mng.chiudi_connessione()
        mng = Nothing
        distruggi_oggetto()
    End Sub

    Private Sub view_listino_vendite_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        carica()
    End Sub

    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' Ignored on an empty grid, so the caller never gets OK without a row to read.
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        End If

    End Sub

    ''' <summary>
    ''' Each committed edit is written to the database at once; there is no separate save step.
    ''' </summary>
    Private Sub dtgrid_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit
        Me.Validate()

        aggiorna()

    End Sub

    Private Sub tlsaggiornaprezzi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsaggiornaprezzi.Click
        ' Commits a pending markup edit before aggiorna_prezzi reads the row. aggiorna_prezzi
        ' validates again itself.
        Me.Validate()
        aggiorna_prezzi()
    End Sub

    Private Sub tlsesportalistino_Click(sender As System.Object, e As System.EventArgs) Handles tlsesportalistino.Click
        esporta_xml()
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick = True Then
                If e.KeyCode = Keys.Enter Then
                    ' Marking the key handled stops the grid's default Enter move to the next row,
                    ' so the selected row stays current when the dialog closes.
                    e.Handled = True
                    Me.DialogResult = Windows.Forms.DialogResult.OK

                End If

            End If

        End If
    End Sub

    Private Sub dtgrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellContentClick

    End Sub

    Private Sub dtgrid_EditingControlShowing(sender As Object, e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles dtgrid.EditingControlShowing
        ' The editing control can be reused across cells, so the handler is removed first. This
        ' keeps it from being attached twice or staying active on columns other than markup.
        RemoveHandler e.Control.KeyPress, AddressOf ValidaNumeroVirgola
        ' Column 2 is the markup column, the only one that gets the key filter.
        If dtgrid.CurrentCellAddress.X = 2 Then
            AddHandler e.Control.KeyPress, AddressOf ValidaNumeroVirgola
        End If

    End Sub

    ''' <summary>
    ''' Turns a typed dot into a comma so the markup uses a comma as decimal separator, e.g. typing
    ''' 1.5 yields 1,5; every other key passes unchanged.
    ''' </summary>
    Private Shared Sub ValidaNumeroVirgola(s As Object, a As System.Windows.Forms.KeyPressEventArgs)
        If a.KeyChar = "." Then a.KeyChar = ","

    End Sub
End Class
