Imports System.Reflection
Imports ixtelio

''' <summary>
''' The warehouse jobs (containers, oil purchase and exits, transfers, declassing, losses, stock,
''' SIAN register) driven through the forms' own handlers and the managers they call, on a fresh
''' copy of the template database. Message boxes are answered Yes/OK as a user would.
''' </summary>
Public Class MagazzinoTests

    Private Shared Function membro(oggetto As Object, nome As String) As Object
        Const tutti = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim campo = oggetto.GetType().GetField(nome, tutti)
        If campo Is Nothing Then Return oggetto.GetType().GetProperty(nome, tutti).GetValue(oggetto)
        Return campo.GetValue(oggetto)
    End Function

    Private Shared Function esegui(oggetto As Object, nome As String, ParamArray argomenti() As Object) As Object
        Return oggetto.GetType().GetMethod(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(oggetto, argomenti)
    End Function

    ''' <summary>Answers every message box (Mono's MessageBoxForm) with Yes/OK while it runs.</summary>
    Private Shared Function rispondi_ai_messaggi() As Timer
        Dim utente As New Timer With {.Interval = 100}
        AddHandler utente.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If f.GetType().Name = "MessageBoxForm" Then
                        f.DialogResult = DialogResult.Yes
                        Exit For
                    End If
                Next
            End Sub
        utente.Start()
        Return utente
    End Function

    Private Shared Function database() As String
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        qualera.My.MySettings.Default.anno_esercizio_incorso = Date.Today.Year
        Return cs
    End Function

    ''' <summary>Bulk oil (register 1, containers allowed), a tank of 5000 kg and a subject.</summary>
    Private Shared Sub anagrafiche(cs As String)
        Assert.True(New manager_tabella_articoli(cs).inserimento_record(New tabella_articoli With {.id_prodotto = 1,
            .codice = "OEVO", .descrizione = "Olio extravergine sfuso", .fk_idiva = 1, .fkregistro = 1}))
        Assert.True(New manager_tabella_recipienti(cs).inserimento_record(New tabella_recipienti With {.id_recipiente = 1,
            .codice_recipiente = "S1", .fk_magazzino = 1, .capacita = 5000, .data_registrazione = Date.Today.AddDays(-30)}))
        Assert.True(New manager_tabella_recipienti(cs).inserimento_record(New tabella_recipienti With {.id_recipiente = 2,
            .codice_recipiente = "S2", .fk_magazzino = 1, .capacita = 5000, .data_registrazione = Date.Today.AddDays(-30)}))
        Dim sogg As New tabella_anagrafica With {.id_anagrafica = 1, .codice = "IT001", .denominazione = "OLEIFICIO ROSSI", .fornitore = True, .cliente = True}
        Assert.True(New manager_tabella_anagrafica(cs).inserimento_record(sogg))
    End Sub

    ''' <summary>Fills and saves view_uscita_merce as the menu opens it, from container 1.</summary>
    Private Shared Function movimento_olio(idnomeclatore As Integer, titolo As String, carico As Boolean, qta As String, ora As String) As qualera.view_uscita_merce
        Dim form As New qualera.view_uscita_merce(idnomeclatore, titolo)
        form.carico = carico
        esegui(form, "view_uscita_merce_Load", form, EventArgs.Empty)
        esegui(form, "dettaglio_articolo", 1)
        Dim info = membro(form, "info_magazzino")
        info.fk_anagrafica = 1
        info.fk_recipiente = 1
        form.txtidsoggetto.Text = "1"
        form.txtrecscarico.Text = "S1"
        form.txtora.Text = ora
        form.txtqta.Text = qta
        form.txtprezzo.Text = "4,5"
        form.txtdtdoc.Text = Date.Today.ToString("dd/MM/yyyy")
        esegui(form, "btnsalva_Click", form, EventArgs.Empty)
        Return form
    End Function

    Private Shared Function giacenza(cs As String, recipiente As Integer) As Double
        Dim r = New manager_tabella_recipienti(cs).dettagli_giacenza_al(Date.Today.AddHours(23), recipiente, False)
        Assert.NotNull(r)
        Return r.giacenza
    End Function

    <Fact>
    Public Sub Acquisto_olio_carica_il_recipiente()
        Dim cs = database()
        Dim utente = rispondi_ai_messaggi()
        anagrafiche(cs)
        Dim form = movimento_olio(-36, "Acquisto olio da ditta italiana", True, "1000", "08:00")

        Dim movimenti As New manager_tabella_movimenti_magazzino(cs)
        Dim letto = movimenti.dettagli_record(New tabella_movimenti_magazzino With {.id_magazzino = CInt(membro(form, "ulnm")), .anno = Date.Today.Year})
        Assert.NotNull(letto)
        Assert.Equal(-36, letto.fk_nomeclatore)
        Assert.Equal(1000.0, letto.carico)
        Assert.Equal(1, letto.fk_recipiente)
        Assert.Equal(1000.0, giacenza(cs, 1))
        utente.Dispose()
        form.Dispose()
    End Sub

End Class
