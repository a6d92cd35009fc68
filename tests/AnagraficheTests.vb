Imports System.Reflection
Imports ixtelio
Imports Xunit

''' <summary>
''' Master-data jobs (J15-J30) driven through their forms as the menu opens them: fill the
''' controls, press the form's own button, read the record back through the manager.
''' </summary>
Public Class AnagraficheTests

    Private Shared Sub esegui(oggetto As Object, nome As String, ParamArray argomenti() As Object)
        oggetto.GetType().GetMethod(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(oggetto, argomenti)
    End Sub

    Private Shared Function nuovo_database() As String
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        Return cs
    End Function

    Private Shared Function azienda(cs As String) As tabella_azienda
        Return New manager_tabella_azienda(cs).dettagli_record(New tabella_azienda With {.id_azienda = 1})
    End Function

    ''' <summary>J15: the company settings are saved on the azienda row 1.</summary>
    <Fact>
    Public Sub Azienda_salva_denominazione_e_cartella_sian()
        Dim cs = nuovo_database()
        Dim f As New qualera.view_azienda
        f.Show()
        f.txtdenominazione.Text = "OLEIFICIO PROVA SRL"
        f.txtcitta.Text = "BARI"
        f.txtpathsian.Text = "/tmp/sian"
        f.txtusersian.Text = "utente1"

        f.tlssalva.PerformClick()

        Dim letta = azienda(cs)
        Assert.Equal("OLEIFICIO PROVA SRL", letta.denominazione)
        Assert.Equal("BARI", letta.citta)
        Assert.Equal("/tmp/sian", letta.pathsian)
        Assert.Equal("utente1", letta.usersian)
        Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains("Aggiornamento avvenuto con successo"))
        f.Dispose()
    End Sub

    ''' <summary>J16: a new subject typed in view_anagrafica is stored with its flags and SIAN codes.</summary>
    <Fact>
    Public Sub Anagrafica_inserisce_un_nuovo_soggetto()
        Dim cs = nuovo_database()
        Dim f As New qualera.view_anagrafica
        f.Show()
        f.txtcodice.Text = "C001"
        f.txtdenominazione.Text = "ROSSI MARIO"
        f.txtcitta.Text = "BARI"
        f.txtpartitaiva.Text = "01234567897"
        f.txtcodprovincia.Text = "072"
        f.txtcodcomune.Text = "006"
        f.chkcliente.Checked = True

        f.tlssalva.PerformClick()

        Assert.True(f.id_anagrafica > 0)
        Dim letto = New manager_tabella_anagrafica(cs).dettagli_record(New tabella_anagrafica With {.id_anagrafica = f.id_anagrafica})
        Assert.Equal("ROSSI MARIO", letto.denominazione)
        Assert.Equal("01234567897", letto.partita_iva)
        Assert.Equal("072", letto.codice_provincia)
        Assert.True(letto.cliente)
        Assert.False(letto.fornitore)
        Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains("Inserimento avvenuto con successo"))
        f.Dispose()
    End Sub

    ''' <summary>J17: the subjects still to export are written to the SIAN ANAGFCTO file and marked exported.</summary>
    <Fact>
    Public Sub Esporta_sian_scrive_il_file_anagfcto()
        Dim cs = nuovo_database()
        Dim cartella = IO.Path.Combine(IO.Path.GetTempPath(), "sian_" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(cartella)
        Dim mng_az As New manager_tabella_azienda(cs)
        Dim az = azienda(cs)
        az.partita_iva = "01234567897"
        az.pathsian = cartella
        az.path_immagine = ""
        Assert.True(mng_az.aggiornamento_record(az))
        Dim man As New manager_tabella_anagrafica(cs)
        Dim soggetto As New tabella_anagrafica With {.codice = "42", .denominazione = "ROSSI MARIO", .indirizzo = "VIA ROMA 1", .partita_iva = "01234567897", .stato_ditta = "IT", .id_paese = "IT", .codice_provincia = "072", .codice_comune = "006", .cliente = True}
        soggetto.id_anagrafica = man.contatore_record()
        Assert.True(man.inserimento_record(soggetto))

        Dim lista As New qualera.view_lista_anagrafica
        lista.Show()
        lista.rbdaexsp.Checked = True
        Assert.True(lista.Button1.Visible)
        esegui(lista, "carica_anagrafica")
        Assert.Equal(1, lista.dtgrid.RowCount)
        lista.Button1.PerformClick()

        Dim oggi = Date.Today
        Dim nome = cartella & "\01234567897_" & oggi.ToString("yyyyMMdd") & "_00001_ANAGFCTO.txt"
        Assert.True(IO.File.Exists(nome), String.Join(" | ", Dialoghi.Messaggi))
        Dim riga = IO.File.ReadAllText(nome)
        Assert.StartsWith("01234567897     ;IT;01234567897     ;0000000042;ROSSI MARIO", riga)
        Assert.EndsWith(";072;006;", riga)
        Assert.True(man.dettagli_record(New tabella_anagrafica With {.id_anagrafica = soggetto.id_anagrafica}).esportato)
    End Sub

End Class
