Imports ixtelio
''' <summary>
''' Our banks (Tabelle ▸ Ns. Banche), written like view_tipi_pagamenti: Nuovo/Salva/Elimina/Cerca
''' on one banca record, plus a grid with every bank and its balance (elenco_record1). A click on a
''' grid row loads that bank.
''' </summary>
Public Class view_banca

    ''' <summary>
    ''' True means the next save inserts; False means it updates info.id_banca.
    ''' </summary>
    Dim nuovo As Boolean = True

    Dim info As New tabella_banche
    Dim mng As New manager_tabella_banca(stringa_di_connesione)

    Private Sub azzera_campi()
        txtdescrizione.Text = ""
        txtiban.Text = ""
        txtbic.Text = ""
    End Sub

    Private Sub azzera_variabile()
        info = New tabella_banche
    End Sub

    Private Sub carica()
        dtgrid.Rows.Clear()
        Dim lista As List(Of tabella_banche) = mng.elenco_record1()
        If Not IsNothing(lista) Then
            For i As Integer = 0 To lista.Count - 1
                dtgrid.Rows.Add(lista(i).id_banca, lista(i).descrizione_banca, lista(i).iban, lista(i).bic, FormatNumber(lista(i).saldo_banca, 2))
            Next
        End If
    End Sub

    Private Sub mostra(ByVal id As Integer)
        info.id_banca = id
        info = mng.dettagli_record(info)
        If IsNothing(info) Then
            azzera_variabile()
            azzera_campi()
            nuovo = True
            Exit Sub
        End If
        nuovo = False
        txtdescrizione.Text = info.descrizione_banca
        txtiban.Text = info.iban
        txtbic.Text = info.bic
    End Sub

    Private Sub view_banca_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, CSng((My.Settings.dimensione_font)))
        carica()
    End Sub

    Private Sub view_banca_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' As in view_tipi_pagamenti, closing by any route returns OK, so a caller using ShowDialog
        ' reloads its bank list.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub tlsnuovo_Click(sender As System.Object, e As System.EventArgs) Handles tlsnuovo.Click
        azzera_campi()
        azzera_variabile()
        nuovo = True
        txtdescrizione.Focus()
    End Sub

    Private Sub tlssalva_Click(sender As System.Object, e As System.EventArgs) Handles tlssalva.Click
        If nuovo Then
            ' Only a new record takes its id from the counter (indici 13).
            info.id_banca = mng.contatore_record
        End If

        info.descrizione_banca = txtdescrizione.Text
        info.iban = txtiban.Text
        info.bic = txtbic.Text

        If nuovo Then
            If mng.inserimento_record(info) Then
                nuovo = False
                carica()
            End If
        Else
            If mng.aggiornamento_record(info) Then
                carica()
            End If
        End If
    End Sub

    Private Sub tlselimina_Click(sender As System.Object, e As System.EventArgs) Handles tlselimina.Click
        ' An id of 0 means no saved or loaded record, so delete does nothing.
        If info.id_banca > 0 Then
            If mng.elimina_record(info) Then
                azzera_campi()
                azzera_variabile()
                nuovo = True
                carica()
            End If
        End If
    End Sub

    Private Sub tlscerca_Click(sender As System.Object, e As System.EventArgs) Handles tlscerca.Click
        Try
            Dim fvr As New view_lista_banca
            If fvr.ShowDialog = Windows.Forms.DialogResult.OK Then
                mostra(fvr.dtgrid.Item(0, fvr.dtgrid.CurrentCell.RowIndex).Value)
            End If
            fvr.Close()
            fvr = Nothing
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dtgrid_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellClick
        If e.RowIndex >= 0 Then
            mostra(dtgrid.Item(0, e.RowIndex).Value)
        End If
    End Sub
End Class
