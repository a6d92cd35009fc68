Public Class view_lista_listino_vendite

    'variabili per l'interrogazione dei campi delle tabelle
    Dim info As New model_listino_vendite
    Dim mng As New manager_bancadati

    Private Sub carica_listini()
        Try
            'apre la connessione con il database
            If mng.apri_connessione() = True Then

                Dim informazioni As New List(Of model_listino_vendite)
                informazioni = mng.elenco_record_tabella_listino_vendite()

                'se ci sono record
                If Not IsNothing(informazioni) Then
                    For i = 0 To informazioni.Count - 1
                        ' Values follow the column order id, codice, denominazione. The markup
                        ' lands in the column named denominazione, headed "Ricarico". The sel
                        ' checkbox starts unset.
                        dtgrid.Rows.Add(informazioni(i).id_listino, informazioni(i).descrizione_listino, informazioni(i).ricarico)
                    Next
                Else
                    ' A Nothing result closes the form. An empty list just leaves the grid empty.
                    Me.Dispose()
                End If
                'chiude la connessione al database
                mng.chiudi_connessione()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Me.Dispose()
        End Try
    End Sub

    Private Sub aggiorna()
        'forza la validazione di eventuali caselle di testo...
        Me.Validate()

        If mng.apri_connessione() = True Then


            ' The row comes from CurrentCell, not from the edited cell's event args. If there is
            ' no current cell, this throws and the caller shows the message.
            info.id_listino = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
            info.descrizione_listino = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value

            If Not IsNumeric(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value) Then
                ' A markup that is not numeric is written back as 0 before saving, so the grid and
                ' the database show the same value.
                dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = 0
                info.ricarico = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
            Else
                info.ricarico = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
            End If

            'aggiorna dati
            If mng.aggiornamento_record_tabella_listino_vendite(info) = False Then
                ProceduraKO()
            End If

            'chiude la connessione al database
            mng.chiudi_connessione()
        End If
    End Sub


    'ESPORTA XML 
    Private Sub esporta_xml()
        'forza la validazione di eventuali caselle di testo...
        Me.Validate()

        Try

            Dim sel As Boolean = False
            For i = 0 To dtgrid.RowCount - 1

                If dtgrid.Item(3, i).Value = True Then
                    sel = True
                End If

            Next

            ' With no row ticked, the export stops before any connection is opened.
            If sel = False Then
                MsgBox("Specificare almeno un listino da esportare", MsgBoxStyle.Critical, "DrateZo")
                Exit Sub
            End If

            'apre la connessione con il database
            If mng.apri_connessione() = True Then

                ' The whole grid is passed, so the manager reads the ticked rows itself.
                If mng.esporta_listino_vendite_xml(dtgrid) = True Then
                    ProceduraOK()
                Else
                    ProceduraKO()
                End If

                'chiude la connessione al database
                mng.chiudi_connessione()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub aggiorna_prezzi_articoli()
        'forza la validazione di eventuali caselle di testo...
        Me.Validate()

        Try
            info.id_listino = dtgrid.Item(0, dtgrid.CurrentCell.RowIndex).Value
            info.descrizione_listino = dtgrid.Item(1, dtgrid.CurrentCell.RowIndex).Value

            If Not IsNumeric(dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value) Then
                ' Here a non-numeric markup falls back to 1, not 0 as in aggiorna. The new value
                ' stays in the grid but is not saved to the listini table.
                dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value = 1
                info.ricarico = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
            Else
                info.ricarico = dtgrid.Item(2, dtgrid.CurrentCell.RowIndex).Value
            End If

            'apre la connessione con il database
            If mng.apri_connessione() = True Then


                'inizio di una transazione
                If mng.inizia_transazione() = True Then

                    'AGGIORNAMENTO TABELLA prezzoart_listvend

                    If mng.aggiornamento_record_tabella_articoli_listino_vendite(info) = True Then

                        'aggiorna prezzi netto di vendita dell’articolo 
                        'come somma del prezzo acquisito primo del fornitore moltiplicato 
                        'il ricarico per il ricarico di categoria merceologica corrente dell’articolo
                        If mng.conferma_transazione() = True Then
                            ProceduraOK()
                        End If
                    Else
                        ProceduraKO()
                    End If
                End If
                'chiude la connessione al database
                mng.chiudi_connessione()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub


    ' la chiusura di questa form provoca la chiusura della connessione
    Private Sub view_lista_listino_vendite_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'forza la validazione di eventuali caselle di testo...
        Me.Validate()
        mng.chiudi_connessione()
        ' After closing, mng and info are Nothing, so no database call may run from this form.
        Me.mng = Nothing
        info = Nothing
    End Sub


    Private Sub view_lista_listino_vendite_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Only the size comes from settings; the font family stays the same.
            Me.Font = New Font(Me.Font.FontFamily, My.Settings.dimensione_font)
            carica_listini()
        Catch ex As Exception
            Me.Dispose()
        End Try
    End Sub

    'quando seleziona un record
    Private Sub dtgrid_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' Setting DialogResult closes a form shown with ShowDialog and returns OK to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    'quando preme invio
    Private Sub dtgrid_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtgrid.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub ElaboraPrezziDiVenditaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ElaboraPrezziDiVenditaToolStripMenuItem.Click
        Try
            aggiorna_prezzi_articoli()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    ''' <summary>
    ''' Every finished edit saves the whole current row, the description as well as the markup.
    ''' </summary>
    Private Sub dtgrid_CellEndEdit(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellEndEdit
        Try
            aggiorna()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub EsportaListinoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EsportaListinoToolStripMenuItem.Click
        Try
            esporta_xml()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
End Class
