Imports ixtelio
''' <summary>
''' Elenco degli imballi con ricerca per descrizione; colonne: 0 id, 1 descrizione.
''' </summary>
Public Class viewImballi

    ''' <summary>
    ''' One manager_bancadati serves the window for its whole life; each call to carica opens its
    ''' connection, reads, and closes it.
    ''' </summary>
    Dim mng As New manager_bancadati

    ''' <summary>
    ''' Se True, doppio clic o Invio su una riga chiudono la finestra con DialogResult OK: chi
    ''' l'ha aperta legge la riga corrente di dtgrid.
    ''' </summary>
    Public attivadoppoclick As Boolean
    ''' <summary>
    ''' Testo con cui parte la prima ricerca.
    ''' </summary>
    Public stringadacercare As String

    ''' <summary>
    ''' Rebuilds the grid from the imballi filtered by the current text of txtcerca; the grid is
    ''' emptied first, so a failed connection leaves it empty.
    ''' </summary>
    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            dtgrid.Rows.Clear()
            If mng.apri_connessione Then
                Dim filtro As New model_imballi
                filtro.descrizione_imballo = txtcerca.Text
                Dim elenco As List(Of model_imballi) = mng.elenco_record_tabella_imballi(filtro)
                ' A Nothing list adds no rows, the same as an empty one.
                If Not IsNothing(elenco) Then
                    For i As Integer = 0 To elenco.Count - 1
                        dtgrid.Rows.Add(elenco(i).id_imballo, elenco(i).descrizione_imballo, elenco(i).peso_netto, elenco(i).peso_lordo, elenco(i).tara)
                    Next
                End If
                mng.chiudi_connessione()
            Else
                msg_Errore_connesione_database()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            ' On any exception the cursor is restored and the message is shown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub viewImballi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' stringadacercare must be set before the window is shown, because Load copies it into the
        ' search box ahead of the first load.
        If stringadacercare <> "" Then
            txtcerca.Text = stringadacercare
        End If
        carica()
    End Sub

    Private Sub txtcerca_KeyDown(sender As Object, e As KeyEventArgs) Handles txtcerca.KeyDown
        If e.KeyCode = Keys.Enter Then
            carica()
            ' Focus moves to the grid, so a second Enter there picks the current row when
            ' attivadoppoclick is set.
            dtgrid.Focus()
        End If
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
        ' RowIndex is -1 on a header double click, which this test ignores.
        If dtgrid.RowCount > 0 And e.RowIndex >= 0 Then
            If attivadoppoclick Then
                Me.DialogResult = DialogResult.OK
            End If
        End If
    End Sub

    Private Sub dtgrid_KeyDown(sender As Object, e As KeyEventArgs) Handles dtgrid.KeyDown
        If dtgrid.RowCount > 0 Then
            If attivadoppoclick Then
                If e.KeyCode = Keys.Enter Then
                    ' Handled keeps the grid from also moving to the next row before the caller
                    ' reads the current one.
                    e.Handled = True
                    Me.DialogResult = DialogResult.OK
                End If
            End If
        End If
    End Sub
End Class
