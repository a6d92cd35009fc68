Imports ixtelio
''' <summary>
''' Yield-based processing jobs (Magazzino ▸ Lavorazioni con resa): the lavorazioni table through
''' manager_tabella_lavorazioni. A job names the raw article it unloads, up to three articles it
''' loads and the yield in percent; the grid lists every job and a click loads it. "Avvia
''' lavorazioni" opens view_lista_lavorazioni, where a quantity is entered and the job's movements
''' are written.
''' </summary>
Public Class view_dettagli_tabella_lavorazioni

    ''' <summary>
    ''' nuovo and info together are the edit state: when nuovo is True, saving inserts info; when it
    ''' is False, saving updates the job that mostra loaded.
    ''' </summary>
    Dim nuovo As Boolean = True
    ''' <summary>
    ''' info holds the article keys chosen with the lookup buttons; the text boxes show only
    ''' descriptions, so saving takes the keys from info and not from the boxes.
    ''' </summary>
    Dim info As New tabella_lavorazioni
    ''' <summary>
    ''' One manager instance serves the grid, save, delete and load for as long as the form is open.
    ''' </summary>
    Dim mng As New manager_tabella_lavorazioni(stringa_di_connesione)

    Private Sub view_dettagli_tabella_lavorazioni_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Font = New Font(Me.Font.FontFamily, CSng((My.Settings.dimensione_font)))
        carica()
    End Sub

    Private Sub carica()
        ' The grid is cleared first, so calling this again after a save or delete does not
        ' duplicate rows.
        dtgrid.Rows.Clear()
        Dim lista As List(Of tabella_lavorazioni) = mng.elenco_record()
        If Not IsNothing(lista) Then
            For i As Integer = 0 To lista.Count - 1
                ' Column 0 holds the job id; dtgrid_CellClick reads it back from there to load the
                ' job.
                dtgrid.Rows.Add(lista(i).id, lista(i).descrizione_lavorazione, lista(i).descrizione_articolo_grezzo, lista(i).descrizione_articolo_prodotto, lista(i).resa)
            Next
        End If
    End Sub

    Private Sub azzera_campi()
        txtdescrizione.Text = ""
        txtgrezzo.Text = ""
        txtprodotto.Text = ""
        txtprodotto1.Text = ""
        txtprodotto2.Text = ""
        txtresa.Text = ""
    End Sub

    Private Sub mostra(ByVal id As Integer)
        Dim r As New tabella_lavorazioni
        r.id = id
        ' The lookup uses only the key; when it returns Nothing, the fields, info and nuovo keep
        ' their current values.
        r = mng.dettagli_record(r)
        If IsNothing(r) Then Exit Sub
        ' Replacing info also replaces every article key, so later lookup or clear buttons change
        ' the loaded job.
        info = r
        nuovo = False
        txtdescrizione.Text = info.descrizione_lavorazione
        txtgrezzo.Text = info.descrizione_articolo_grezzo
        txtprodotto.Text = info.descrizione_articolo_prodotto
        txtprodotto1.Text = info.descrizione_articolo_prodotto_1
        txtprodotto2.Text = info.descrizione_articolo_prodotto_2
        txtresa.Text = info.resa
    End Sub

    ''' <summary>
    ''' Article lookup shared by the four article fields; returns 0 when nothing is chosen.
    ''' </summary>
    Private Function scegli_articolo(ByVal casella As TextBox) As Integer
        ' 0 is returned when the dialog is cancelled or the article is not found; callers treat 0
        ' as "keep the current key".
        Dim id As Integer = 0
        Dim lista As New view_lista_prodotti_sian
        If lista.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim art As New tabella_articoli
            ' The chosen article is the one in the dialog grid's current row, read from column 0.
            art.id_prodotto = lista.dtgrid.Item(0, lista.dtgrid.CurrentCell.RowIndex).Value
            Dim artc As New manager_tabella_articoli(stringa_di_connesione)
            art = artc.dettagli_record(art)
            If Not IsNothing(art) Then
                id = art.id_prodotto
                casella.Text = art.descrizione
            End If
        End If
        lista.Close()
        Return id
    End Function

    Private Sub tlsnuovo_Click(sender As System.Object, e As System.EventArgs) Handles tlsnuovo.Click
        ' A fresh record drops every article key of the job shown before, so a new job starts with
        ' no articles.
        info = New tabella_lavorazioni
        nuovo = True
        azzera_campi()
        txtdescrizione.Focus()
    End Sub

    Private Sub tlssalva_Click(sender As System.Object, e As System.EventArgs) Handles tlssalva.Click
        If txtdescrizione.Text = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' The raw article is the only required article; the three product articles may stay at 0.
        If info.fkarticolo_grezzo = 0 Then
            MsgBox("Specificare l'articolo grezzo", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        ' A yield of "35" passes and is stored as 35.0, while "abc" stops the save before any
        ' field of info is changed.
        If IsNumeric(txtresa.Text) = False Then
            MsgBox("Specificare un valore numerico per la resa", MsgBoxStyle.Exclamation, "DrateZo")
            Exit Sub
        End If
        info.descrizione_lavorazione = txtdescrizione.Text
        info.resa = CDbl(txtresa.Text)
        If nuovo Then
            ' The id comes from contatore_record before the insert; if the insert fails, it goes
            ' back to 0 and nuovo stays True, so the next save asks for a new id.
            info.id = mng.contatore_record()
            If mng.inserimento_record(info) Then
                nuovo = False
                carica()
            Else
                info.id = 0
            End If
        Else
            ' If the update fails, nothing is shown and the grid is not reloaded.
            If mng.aggiornamento_record(info) Then carica()
        End If
    End Sub

    Private Sub tlselimina_Click(sender As System.Object, e As System.EventArgs) Handles tlselimina.Click
        ' Only a job loaded from the grid can be deleted; And evaluates both conditions.
        If nuovo = False And info.id > 0 Then
            If mng.elimina_record(info) Then
                ' This reuses the New handler to reset info, nuovo and the fields after a delete.
                tlsnuovo_Click(sender, e)
                carica()
            End If
        End If
    End Sub

    Private Sub tlsavvia_Click(sender As System.Object, e As System.EventArgs) Handles tlsavvia.Click
        Dim lista As New view_lista_lavorazioni
        ' The job list opens non-modal; this form does not wait for it and does not reload
        ' afterwards.
        lista.Show()
    End Sub

    Private Sub dtgrid_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dtgrid.CellClick
        ' A RowIndex of -1 is the header row, so header clicks are ignored.
        If e.RowIndex >= 0 Then mostra(dtgrid.Item(0, e.RowIndex).Value)
    End Sub

    Private Sub btngrezzo_Click(sender As System.Object, e As System.EventArgs) Handles btngrezzo.Click
        Dim id As Integer = scegli_articolo(txtgrezzo)
        ' When the lookup returns 0, the previous key is kept, so cancelling does not clear the
        ' article; btnnogrezzo_Click clears it.
        If id > 0 Then info.fkarticolo_grezzo = id
    End Sub

    Private Sub btnprodotto_Click(sender As System.Object, e As System.EventArgs) Handles btnprodotto.Click
        Dim id As Integer = scegli_articolo(txtprodotto)
        If id > 0 Then info.fkarticolo_prodotto = id
    End Sub

    Private Sub btnprodotto1_Click(sender As System.Object, e As System.EventArgs) Handles btnprodotto1.Click
        Dim id As Integer = scegli_articolo(txtprodotto1)
        If id > 0 Then info.fkarticolo_prodotto_1 = id
    End Sub

    Private Sub btnprodotto2_Click(sender As System.Object, e As System.EventArgs) Handles btnprodotto2.Click
        Dim id As Integer = scegli_articolo(txtprodotto2)
        If id > 0 Then info.fkarticolo_prodotto_2 = id
    End Sub

    Private Sub btnnogrezzo_Click(sender As System.Object, e As System.EventArgs) Handles btnnogrezzo.Click
        ' With the key back at 0, tlssalva_Click refuses to save until a raw article is chosen
        ' again.
        info.fkarticolo_grezzo = 0
        txtgrezzo.Text = ""
    End Sub

    Private Sub btnnoprodotto_Click(sender As System.Object, e As System.EventArgs) Handles btnnoprodotto.Click
        info.fkarticolo_prodotto = 0
        txtprodotto.Text = ""
    End Sub

    Private Sub btnnoprodotto1_Click(sender As System.Object, e As System.EventArgs) Handles btnnoprodotto1.Click
        info.fkarticolo_prodotto_1 = 0
        txtprodotto1.Text = ""
    End Sub

    Private Sub btnnoprodotto2_Click(sender As System.Object, e As System.EventArgs) Handles btnnoprodotto2.Click
        info.fkarticolo_prodotto_2 = 0
        txtprodotto2.Text = ""
    End Sub
End Class
