' Loads the rows returned by elencobinsdamolire for the current date and 0 into the grid, and
' shows the sum of their carico values. The load handler keeps the same list in lst_stampa, and
' the toolbar button passes it to stampa_bisn.
Imports ixtelio
Public Class riepilogobinsdamolire


    Private Sub riepilogobinsdamolire_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Dim mgr_tabella_movimenti_magazzino As New manager_tabella_movimenti_magazzino(stringa_di_connesione)
        Dim data_primadata As Date = Date.Now
        Dim lst_ As New List(Of tabella_movimenti_magazzino)
        Dim totale As Double = 0

        lst_ = mgr_tabella_movimenti_magazzino.elencobinsdamolire(data_primadata, 0)

        If Not IsNothing(lst_) Then

            ' Setting lst_ to Nothing later only drops the local reference, so lst_stampa keeps
            ' the list.
            lst_stampa = lst_

            For I = 0 To lst_.Count - 1

                dtgridbins.Rows.Add(lst_(I).fkimballo, lst_(I).fk_anagrafica, lst_(I).descrizione_imballo, lst_(I).codice_anagrafica, _
                                    lst_(I).denominazione_anagrafica, lst_(I).indirizzo, lst_(I).partita_iva, lst_(I).codice_fiscale, lst_(I).carico)

                ' For example, carico values 3 and 5 show "Totale: 8". If the list is Nothing, the
                ' label shows 0.
                totale = totale + lst_(I).carico

            Next

            lst_ = Nothing

        End If

        mgr_tabella_movimenti_magazzino = Nothing

        Label1.Text = "Totale: " & totale

    End Sub

    Private lst_stampa As New List(Of tabella_movimenti_magazzino)

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        ' Until the load handler replaces it, lst_stampa is the empty list created by its
        ' initializer.
        If Not IsNothing(lst_stampa) Then

            stampa_bisn(lst_stampa)

        End If

    End Sub
End Class
