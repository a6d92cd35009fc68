' On load, fetches the containers held by third parties as of the current time, adds one grid row
' per record and shows their summed stock; the same list is kept so the toolbar button can print
' it.
Imports ixtelio
Public Class riepilogosituazionerecipienti
    ''' <summary>
    ''' Stays the initial empty list when the query returns Nothing, so printing then passes an
    ''' empty list.
    ''' </summary>
    Dim lst_stampa As New List(Of tabella_movimenti_magazzino)

    Private Sub riepilogosituazionerecipienti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim s_manager As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        Dim oggi As Date = Date.Now
        Dim lst_risultati As New List(Of tabella_movimenti_magazzino)

        lst_risultati = s_manager.elencorecipienticontoterzi(oggi)

        ' Starts at zero, so a Nothing result shows a total of 0; stocks 3 and 4.5 would sum to
        ' 7.5.
        Dim totale As Double

        If Not IsNothing(lst_risultati) Then
            ' Keeps the list reference for printing; setting the local to Nothing afterwards
            ' leaves this reference intact.
            lst_stampa = lst_risultati
            For i = 0 To lst_risultati.Count - 1
                ' Values fill the grid's columns by position, so their order must match the grid's
                ' column order.
                dtgridbins.Rows.Add(lst_risultati(i).fk_recipiente, lst_risultati(i).fk_anagrafica, lst_risultati(i).descrizione_recipiente, lst_risultati(i).codice_anagrafica, lst_risultati(i).denominazione_anagrafica, lst_risultati(i).indirizzo, lst_risultati(i).partita_iva, lst_risultati(i).codice_fiscale, lst_risultati(i).giacenza)
                totale = totale + lst_risultati(i).giacenza
            Next
            lst_risultati = Nothing
        End If

        s_manager = Nothing

        Label1.Text = "Totale: " & totale

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If Not IsNothing(lst_stampa) Then
            stampa_recipienticototerzi(lst_stampa)
        End If

    End Sub
End Class
