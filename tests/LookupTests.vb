Imports System.Reflection
Imports ixtelio
Imports Xunit

''' <summary>
''' A lookup driven the way a job drives it (the caller opens it modally, the user double-clicks a
''' row, the caller reads the chosen id), and the login check of view_accedi_sistema.
''' </summary>
Public Class LookupTests

    ''' <summary>
    ''' Reads a field by name through reflection, public or not. For a name with no such field,
    ''' GetField returns Nothing and the GetValue call throws.
    ''' </summary>
    Private Shared Function membro(oggetto As Object, nome As String) As Object
        Return oggetto.GetType().GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(oggetto)
    End Function

    ''' <summary>
    ''' Calls an instance method by name, private ones included, which is how the tests fire event
    ''' handlers without a real click. The argument list must match the handler's parameters or
    ''' Invoke throws.
    ''' </summary>
    Private Shared Sub esegui(oggetto As Object, nome As String, ParamArray argomenti() As Object)
        oggetto.GetType().GetMethod(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(oggetto, argomenti)
    End Sub

    <Fact>
    Public Sub Il_soggetto_scelto_in_viewanagrafica_arriva_al_contatto()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        ' The program's shared connection string is pointed at the same copy the manager below
        ' uses, before any form is created.
        qualera.Module1.stringa_di_connesione = cs
        Dim man As New manager_tabella_anagrafica(cs)
        Dim scelto As New tabella_anagrafica With {.codice = "C2", .denominazione = "OLEIFICIO ROSSI", .cliente = True}
        For Each soggetto In {New tabella_anagrafica With {.codice = "C1", .denominazione = "AZIENDA BIANCHI", .cliente = True}, scelto}
            ' Each subject takes the id contatore_record returns just before its own insert.
            ' scelto's id is therefore known once the loop ends and can be matched in the lookup's
            ' grid.
            soggetto.id_anagrafica = man.contatore_record()
            Assert.True(man.inserimento_record(soggetto))
        Next

        Dim contatti As New qualera.view_contatti
        contatti.txtsoggetto.Text = "ROSSI"
        ' While the caller waits on ShowDialog, the user double-clicks the row of the wanted subject.
        Dim utente As New Timer With {.Interval = 200}
        Dim attese As Integer = 0
        ' A WinForms Timer ticks on the UI thread, so it keeps firing inside the message loop that
        ' the modal ShowDialog runs.
        AddHandler utente.Tick,
            Sub()
                ' At 200 ms a tick, 50 ticks make the 10 seconds of the timeout below.
                attese += 1
                For Each f As Form In Application.OpenForms
                    Dim lista = TryCast(f, qualera.viewanagrafica)
                    If lista Is Nothing Then Continue For
                    ' An empty list after 10 s closes the lookup, so the test fails instead of waiting.
                    If attese > 50 Then
                        utente.Stop()
                        lista.DialogResult = DialogResult.Cancel
                        Exit For
                    End If
                    Dim griglia = lista.dtgrid
                    ' The grid is left alone until it has rows. The timer is stopped first, so the
                    ' pick below happens only once.
                    If griglia.RowCount > 0 Then
                        utente.Stop()
                        For r = 0 To griglia.RowCount - 1
                            ' Column 0 holds each row's id. The matching row gets column 2 as its
                            ' current cell, and the double-click handler is fired on that same
                            ' cell.
                            If CInt(griglia.Item(0, r).Value) = scelto.id_anagrafica Then
                                griglia.CurrentCell = griglia.Item(2, r)
                                esegui(lista, "dtgrid_CellDoubleClick", griglia, New DataGridViewCellEventArgs(2, r))
                            End If
                        Next
                        ' When no row was double-clicked into OK, Cancel closes the lookup so
                        ' ShowDialog returns and the assertions can fail.
                        If lista.DialogResult <> DialogResult.OK Then lista.DialogResult = DialogResult.Cancel
                        Exit For
                    End If
                Next
            End Sub
        utente.Start()

        ' This call stays inside the modal lookup until it closes. Every user action happens in
        ' the timer meanwhile.
        esegui(contatti, "carica_anagrafica")
        utente.Dispose()

        Assert.Equal("OLEIFICIO ROSSI", contatti.txtsoggetto.Text)
        ' The chosen id must reach the private info field's fk_anagrafica. The member is read
        ' late-bound on the Object that membro returns.
        Assert.Equal(scelto.id_anagrafica, CInt(membro(contatti, "info").fk_anagrafica))
        contatti.Dispose()
    End Sub

    <Fact>
    Public Sub Il_contatto_nuovo_si_salva_dopo_una_ricerca_senza_righe()
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        ' The contact sheet is built for subject 7 and shown, so its controls have windows while
        ' the buttons are fired.
        Dim scheda As New qualera.view_dettagli_contatti(7)
        scheda.Show()
        scheda.txtreferente.Text = "MARIO ROSSI"
        ' The subject has no contacts yet: the user presses Enter on the empty list.
        Dim utente As New Timer With {.Interval = 200}
        AddHandler utente.Tick,
            Sub()
                ' OfType finds the contacts list once btncerca has opened it; until then the tick
                ' does nothing.
                Dim lista = Application.OpenForms.OfType(Of qualera.view_lista_contatti)().FirstOrDefault()
                If lista Is Nothing Then Return
                ' The timer is stopped before the key is sent, so Enter reaches the list only
                ' once.
                utente.Stop()
                esegui(lista, "dtgrid_KeyDown", lista.dtgrid, New KeyEventArgs(Keys.Enter))
            End Sub
        utente.Start()
        esegui(scheda, "btncerca_Click", scheda.btncerca, EventArgs.Empty)
        utente.Dispose()

        ' Saving comes after the empty search has closed, with the typed referente still in its
        ' box.
        esegui(scheda, "btnsalva_Click", scheda.btnsalva, EventArgs.Empty)

        Dim salvati = New manager_tabella_contatti(cs).elenco_record(New tabella_contatti With {.fk_anagrafica = 7})
        ' Exactly one contact is expected for subject 7, with the typed name.
        Assert.Equal({"MARIO ROSSI"}, salvati.Select(Function(c) c.referente).ToArray())
        ' No error is shown for the list with no row chosen.
        Assert.All(Dialoghi.Messaggi, Sub(m) Assert.Contains("successo", m))
        scheda.Dispose()
    End Sub

    ''' <summary>The first-start accounts (admin/admin), as view_avvio creates them.</summary>
    Private Shared Function database_con_account() As String
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        Dim account As New manager_tabella_account(cs)
        ' A count of -1 from conta_account is the one case in which crea_tabella is called. Any
        ' other count leaves the account table as it was found.
        If account.conta_account() = -1 Then account.crea_tabella()
        Return cs
    End Function

    <Fact>
    Public Sub Accesso_con_password_giusta_restituisce_l_account()
        database_con_account()
        Dim accesso As New qualera.view_accedi_sistema

        Dim trovato = accesso.verifica_account("admin", "admin")

        Assert.NotNull(trovato)
        Assert.Equal("admin", trovato.user)
        ' The first-start admin account is expected back without the administrator flag.
        Assert.False(trovato.amministratore)
        accesso.Dispose()
    End Sub

    <Fact>
    Public Sub Accesso_con_password_sbagliata_non_trova_l_account()
        database_con_account()
        Dim accesso As New qualera.view_accedi_sistema

        ' A wrong password yields Nothing rather than the account.
        Assert.Null(accesso.verifica_account("admin", "sbagliata"))
        accesso.Dispose()
    End Sub

End Class
