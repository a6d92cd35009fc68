Imports ixtelio
''' <summary>
''' Elenco dei tipi di documento; colonne: 0 id, 1 descrizione. La ricerca filtra per descrizione.
''' </summary>
Public Class view_tipodocumento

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

    Private Sub carica()
        Try
            Me.Cursor = Cursors.WaitCursor
            dtgrid.Rows.Clear()
            If mng.apri_connessione Then
                Dim elenco As List(Of model_tipodocumento) = mng.elenco_record_tabella_tipodocumento()
                If Not IsNothing(elenco) Then
                    For i As Integer = 0 To elenco.Count - 1
                        If txtcerca.Text = "" OrElse elenco(i).descrizione_documento.ToUpper.Contains(txtcerca.Text.ToUpper) Then
                            dtgrid.Rows.Add(elenco(i).id_tipodocumento, elenco(i).descrizione_documento)
                        End If
                    Next
                End If
                mng.chiudi_connessione()
            Else
                msg_Errore_connesione_database()
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub

    Private Sub view_tipodocumento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If stringadacercare <> "" Then
            txtcerca.Text = stringadacercare
        End If
        carica()
    End Sub

    Private Sub txtcerca_KeyDown(sender As Object, e As KeyEventArgs) Handles txtcerca.KeyDown
        If e.KeyCode = Keys.Enter Then
            carica()
            dtgrid.Focus()
        End If
    End Sub

    Private Sub dtgrid_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dtgrid.CellDoubleClick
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
                    e.Handled = True
                    Me.DialogResult = DialogResult.OK
                End If
            End If
        End If
    End Sub
End Class
