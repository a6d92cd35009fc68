Imports System.Reflection
Imports ixtelio
Imports Xunit

''' <summary>
''' Master-data jobs driven through their forms as the menu opens them: fill the
''' controls, press the form's own button, read the record back through the manager.
''' </summary>
Public Class AnagraficheTests

    Private Shared Sub esegui(oggetto As Object, nome As String, ParamArray argomenti() As Object)
        oggetto.GetType().GetMethod(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(oggetto, argomenti)
    End Sub

    Private Shared Function campo(oggetto As Object, nome As String) As Object
        Return oggetto.GetType().GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(oggetto)
    End Function

    Private Shared Function nuovo_database() As String
        Dim cs = TestDb.Connessione(TestDb.NuovaCopia())
        qualera.Module1.stringa_di_connesione = cs
        Return cs
    End Function

    Private Shared Function articolo(cs As String, descrizione As String, netto As Double) As Integer
        Dim m As New manager_tabella_articoli(cs)
        Dim a As New tabella_articoli With {.descrizione = descrizione, .codice = descrizione, .prezzo_acquistonetto = netto, .fk_idiva = 1}
        a.id_prodotto = m.contatore_record()
        Assert.True(m.inserimento_record(a))
        Return a.id_prodotto
    End Function

    Private Shared Function azienda(cs As String) As tabella_azienda
        Return New manager_tabella_azienda(cs).dettagli_record(New tabella_azienda With {.id_azienda = 1})
    End Function

    ''' <summary>The company settings are saved on the azienda row 1.</summary>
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

    ''' <summary>A new subject typed in view_anagrafica is stored with its flags and SIAN codes.</summary>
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

    ''' <summary>A new subject with a code of its own but the tax code of another one is refused.</summary>
    <Fact>
    Public Sub Anagrafica_nuovo_soggetto_col_codice_fiscale_di_un_altro_rifiutato()
        Dim cs = nuovo_database()
        Dim f As New qualera.view_anagrafica
        f.Show()
        f.txtcodice.Text = "C001"
        f.txtdenominazione.Text = "ROSSI SRL"
        f.txtcodicefiscale.Text = "01234567897"
        f.chkcliente.Checked = True
        f.tlssalva.PerformClick()
        f.tlsnuovo.PerformClick()
        f.txtcodice.Text = "C002"
        f.txtdenominazione.Text = "ROSSI SRL BIS"
        f.txtcodicefiscale.Text = "01234567897"
        f.chkcliente.Checked = True
        f.tlssalva.PerformClick()

        Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains("credenziali"))
        Dim trovati = New manager_tabella_anagrafica(cs).elenco_record(New tabella_anagrafica With {.codice_fiscale = "01234567897"},
            manager_tabella_anagrafica.cerca_per.codice_fiscale, manager_tabella_anagrafica.voci.iniziano, manager_tabella_anagrafica.tipo_anagrafica.entrambi)
        Assert.Equal({"C001"}, trovati.Select(Function(a) a.codice).ToArray())
        f.Dispose()
    End Sub

    ''' <summary>The subjects still to export are written to the SIAN ANAGFCTO file and marked exported.</summary>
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
        ' Nothing listed yet, so no current cell: Elimina and the grid's menu do nothing.
        lista.ToolStripButton3.PerformClick()
        lista.SituazionePedaneToolStripMenuItem.PerformClick()
        lista.AssociaTargheToolStripMenuItem.PerformClick()
        lista.rbdaexsp.Checked = True
        Assert.True(lista.Button1.Visible)
        esegui(lista, "carica_anagrafica")
        Assert.Equal(1, lista.dtgrid.RowCount)
        lista.Button1.PerformClick()

        Dim oggi = Date.Today
        Dim nome = cartella & "/01234567897_" & oggi.ToString("yyyyMMdd") & "_00001_ANAGFCTO.txt"
        Assert.True(IO.File.Exists(nome), String.Join(" | ", Dialoghi.Messaggi))
        Dim riga = IO.File.ReadAllText(nome)
        Assert.StartsWith("01234567897     ;IT;01234567897     ;0000000042;ROSSI MARIO", riga)
        Assert.EndsWith(";072;006;", riga)
        Assert.True(man.dettagli_record(New tabella_anagrafica With {.id_anagrafica = soggetto.id_anagrafica}).esportato)
        IO.File.Delete(nome)
        IO.Directory.Delete(cartella)

        ' The folder gone: no file is written, so the next subject is not marked exported.
        Dim secondo As New tabella_anagrafica With {.codice = "43", .denominazione = "BIANCHI LUCA", .indirizzo = "VIA BARI 2", .partita_iva = "09876543210", .stato_ditta = "IT", .id_paese = "IT", .codice_provincia = "072", .codice_comune = "006", .cliente = True}
        secondo.id_anagrafica = man.contatore_record()
        Assert.True(man.inserimento_record(secondo))
        Dim lista2 As New qualera.view_lista_anagrafica
        lista2.Show()
        lista2.rbdaexsp.Checked = True
        esegui(lista2, "carica_anagrafica")
        Assert.Equal(1, lista2.dtgrid.RowCount)
        lista2.Button1.PerformClick()
        Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains(cartella))
        Assert.False(man.dettagli_record(New tabella_anagrafica With {.id_anagrafica = secondo.id_anagrafica}).esportato)
        lista2.Dispose()
    End Sub

    ''' <summary>
    ''' An analysis row of the product is saved, and its certificate is filled in the copy of the
    ''' Analitica.xlsx template the menu puts in the data folder (opening it in Excel is left to the host).
    ''' </summary>
    <Fact>
    Public Sub Analitica_salva_e_compila_il_certificato()
        Dim cs = nuovo_database()
        IO.Directory.CreateDirectory("C:\dratezo_basedati")
        IO.File.Copy(IO.Path.Combine(TestDb.CartellaProgetto(), "qualera", "src", "report", "Analitica.xlsx"), "C:\dratezo_basedati\Analitica.xlsx", True)
        Dim f As New qualera.view_analitica(5, "OLIO EVO", "100", "ROSSI MARIO")
        f.Show()
        f.btnnuovo.PerformClick()
        Dim r = f.dtgrid.RowCount - 1
        f.dtgrid.Item(4, r).Value = "0,3"
        f.dtgrid.Item(6, r).Value = "12"
        f.dtgrid.Item(7, r).Value = "20"
        f.btnsalva.PerformClick()

        f.ToolStripButton1.PerformClick()

        Dim righe = New manager_tabella_analitica(cs).elenco_record(5)
        Assert.Equal(1, righe.Count)
        Assert.Equal("0,3", righe(0).acidita)
        Using certificato As New OfficeOpenXml.ExcelPackage(New IO.FileInfo("C:\dratezo_basedati\analitica_copia.xlsx"))
            Dim foglio = certificato.Workbook.Worksheets("Foglio1")
            Assert.Equal("OLIO EVO", foglio.Cells(6, 2).Text)
            Assert.Equal("ROSSI MARIO", foglio.Cells(8, 2).Text)
            Assert.Equal("12", foglio.Cells(14, 8).Text)
            Assert.Equal("20", foglio.Cells(14, 10).Text)
        End Using
        f.Dispose()
    End Sub

    ''' <summary>A bin with its sub-packaging rows is stored and reopened by Cerca's loader.</summary>
    <Fact>
    Public Sub Imballo_salva_bins_con_sotto_imballi()
        Dim cs = nuovo_database()
        Dim f As New qualera.view_imballo
        f.Show()
        f.txtdescrizione.Text = "BINS 300"
        f.txtpesonetto.Text = "300"
        f.txtpesolordo.Text = "320,5"
        f.dtgridsotto.Rows.Add("CASSA", "10", "11")

        f.tlssalva.PerformClick()

        Dim id = CType(campo(f, "info"), tabella_imballi).id_imballo
        Dim letto = New manager_tabella_imballi(cs).dettagli_record(New tabella_imballi With {.id_imballo = id})
        Assert.Equal("BINS 300", letto.descrizione_imballo)
        Assert.Equal(320.5, letto.peso_lordo)
        Assert.Equal("CASSA#10#11", letto.descrizione_sotto_imballo)
        f.Dispose()
    End Sub

    ''' <summary>Variants: a barcode already stored for this very article is no duplicate when its cell is left.</summary>
    <Fact>
    Public Sub Taglie_colori_il_barcode_gia_salvato_dell_articolo_resta_nella_cella()
        Dim cs = nuovo_database()
        Dim id = articolo(cs, "MAGLIA", 0)
        Dim m As New manager_tabella_articoli(cs)
        Dim a = m.dettagli_record(New tabella_articoli With {.id_prodotto = id})
        a.colore = "Rosso"
        a.scalarino = "M"
        Assert.True(m.aggiornamento_record(a))
        Assert.True(New manager_tabella_taglie_colori(cs).inserimento_record(New List(Of tabella_taglie_colori) From {
            New tabella_taglie_colori With {.fk_articolo = id, .taglia = "M", .colore = "Rosso", .barcode = "800123"}}, id))
        Dim f As New qualera.view_taglie_colori(id)
        f.Show()
        ' A click on the barcode tab, then on its cell, left unchanged.
        f.TabControl1.SelectedIndex = 1
        esegui(f.TabControl1, "OnClick", EventArgs.Empty)
        Assert.Equal("800123", f.dtgri1.Item(1, 0).Value)
        esegui(f, "dtgri1_CellEndEdit", f.dtgri1, New DataGridViewCellEventArgs(1, 0))

        Assert.Equal("800123", f.dtgri1.Item(1, 0).Value)
        ' The only barcode cleared and saved is no longer stored.
        f.dtgri1.Item(1, 0).Value = ""
        f.Button3.PerformClick()
        Assert.Null(New manager_tabella_taglie_colori(cs).elenco_record(id))
        f.Dispose()
    End Sub

    ''' <summary>A new container is stored with its code and capacity.</summary>
    <Fact>
    Public Sub Recipiente_nuovo_salvato()
        Dim cs = nuovo_database()
        Dim f As New qualera.view_dettagli_recipienti
        f.Show()
        f.txtcod.Text = "SILO1"
        f.txtcapacita.Text = "1500"

        f.btnsalva.PerformClick()

        Dim id = CType(campo(f, "inforec"), tabella_recipienti).id_recipiente
        Dim letto = New manager_tabella_recipienti(cs).dettagli_record(New tabella_recipienti With {.id_recipiente = id})
        Assert.Equal("SILO1", letto.codice_recipiente)
        Assert.Equal(1500.0, letto.capacita)
        Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains("Inserimento avvenuto con successo"))
        f.Dispose()
    End Sub

    ''' <summary>A packaging lot opened from the menu is stored with its upper-case code in the current year.</summary>
    <Fact>
    Public Sub Lotto_confezionamento_salvato_in_maiuscolo()
        Dim cs = nuovo_database()
        qualera.My.MySettings.Default.anno_esercizio_incorso = 2026
        Dim f As New qualera.view_lotti(0, 0, 0)
        f.Show()
        f.txtcodice.Text = "l26a"

        f.btnsalva.PerformClick()

        Dim lotto = New manager_tabella_lotti(cs).dettagli_record_per_codice_lotto("L26A")
        Assert.NotNull(lotto)
        Assert.Equal(2026, lotto.anno)
        Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains("Inserimento avvenuto con successo"))
        f.Dispose()
    End Sub

    ''' <summary>A warehouse operation (nomenclature) is stored with its SIAN code.</summary>
    <Fact>
    Public Sub Nomeclatore_sian_salvato()
        Dim percorso = TestDb.NuovaCopia()
        Dim cs = TestDb.Connessione(percorso)
        qualera.Module1.stringa_di_connesione = cs
        Dim f As New qualera.view_dettagli_nomeclatore_sian
        f.Show()
        f.txtds.Text = "CARICO PROVA"
        f.txtcodice.Text = "CP"
        f.txtcodsian.Text = "A1"
        f.chkcar.Checked = True
        f.chksian_carico.Checked = True

        f.btnsalva.PerformClick()

        Dim id = CType(campo(f, "info"), tabella_nomeclatore_magazzino).id_nomeclatore
        Dim letto = New manager_tabella_nomeclatore_magazzino(cs).dettagli_record(New tabella_nomeclatore_magazzino With {.id_nomeclatore = id})
        Assert.Equal("CARICO PROVA", letto.descrizione)
        Assert.Equal("A1", letto.codice_sian)
        Assert.True(letto.sian_carico)
        Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains("Inserimento avvenuto con successo"))
        f.Dispose()

        ' The next number, once taken, is in the database file itself: a copy of it (the backup) holds it.
        Dim prossimo = New manager_tabella_nomeclatore_magazzino(cs).contatore_record()
        Dim copia = Path.Combine(Path.GetDirectoryName(percorso), "copia.mdb")
        File.Copy(percorso, copia)
        Assert.Equal(prossimo, CInt(TestDb.valore(TestDb.Connessione(copia), "SELECT numeroindice FROM indici WHERE idindice=32")))

        ' Without its counter row the next number fails with the error shown, it does not crash.
        TestDb.sql(cs, "DELETE FROM indici WHERE idindice=32")
        Assert.Equal(-1, New manager_tabella_nomeclatore_magazzino(cs).contatore_record())
        Assert.Contains(Dialoghi.Messaggi, Function(m) m.StartsWith("Contatore record"))

        ' A database that cannot be opened: the error is shown and the call fails, it does not crash.
        Dim assente As New manager_tabella_nomeclatore_magazzino(TestDb.Connessione(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "db.mdb")))
        Assert.False(assente.aggiornamento_record(letto))
        Assert.False(assente.aggiornamento_record_aggiornato(letto))
        Assert.False(assente.aggiorna_numero_operazione(id, 2))
        Assert.False(assente.aggiorna_numero_documento(id, 2))
        Assert.Equal(1, assente.contatore_numero_operazione(id))
        Assert.Equal(1, assente.contatore_numero_documenti(id))
        Assert.Equal(6, Dialoghi.Messaggi.Where(Function(m) m.Contains("Could not find file")).Count())
    End Sub

    ''' <summary>A table made by its manager's crea_tabella takes the rows the same manager writes and reads.</summary>
    <Fact>
    Public Sub Tabelle_create_da_crea_tabella_salvano_e_rileggono()
        Dim cs = nuovo_database()
        TestDb.sql(cs, "DROP TABLE citta_comuni")
        Dim comuni As New manager_tabella_citta_comuni(cs)
        Assert.True(comuni.crea_tabella())
        Dim comune As New tabella_citta_comuni With {.id_citta_comuni = comuni.contatore_record(0), .cap = "70032", .citta = "BITONTO", .prov = "BA", .codice_fisco = "A893", .codice_istat = "072011"}
        Assert.True(comuni.inserimento_record(comune))
        Dim letto = comuni.dettagli_record(comune)
        Assert.Equal({"BITONTO", "A893", "072011"}, {letto.citta, letto.codice_fisco, letto.codice_istat})

        TestDb.sql(cs, "DROP TABLE agenti")
        Dim agenti As New manager_tabella_agenti(cs)
        Assert.True(agenti.crea_tabella())
        Dim agente As New tabella_agenti With {.id_gente = agenti.contatore_record(), .denominazione_agente = "MARIO ROSSI", .codice_agente = "AG1", .predefinito = True}
        Assert.True(agenti.inserimento_record(agente))
        Dim letto_agente = agenti.dettagli_record(agente)
        Assert.Equal({"MARIO ROSSI", "AG1"}, {letto_agente.denominazione_agente, letto_agente.codice_agente})
        Assert.True(letto_agente.predefinito)

        TestDb.sql(cs, "DROP TABLE nomeclatore_sian")
        Dim nomeclatori As New manager_tabella_nomeclatore_magazzino(cs)
        Assert.True(nomeclatori.crea_tabella())
        Dim operazione As New tabella_nomeclatore_magazzino With {.id_nomeclatore = 1, .descrizione = "CARICO PROVA", .codice = "CP", .carico = True, .genera_acquisto = True}
        Assert.True(nomeclatori.inserimento_record(operazione))
        operazione.numero_documento = 4
        operazione.lettera_doc = "B"
        Assert.True(nomeclatori.aggiornamento_record_aggiornato(operazione))
        Dim letta = nomeclatori.dettagli_record(New tabella_nomeclatore_magazzino With {.id_nomeclatore = 1})
        Assert.Equal({"CARICO PROVA", "B"}, {letta.descrizione, letta.lettera_doc})
        Assert.Equal(4, letta.numero_documento)
        Assert.True(letta.genera_acquisto)
        Assert.Equal(4, nomeclatori.elenco_record(New tabella_nomeclatore_magazzino).Single().numero_documento)
    End Sub

    ''' <summary>Agents and document notes on a database that cannot be opened: the error is shown and the call fails, it does not crash.</summary>
    <Fact>
    Public Sub Agenti_e_annotazioni_su_database_assente_mostrano_l_errore()
        nuovo_database()
        Dim assente = TestDb.Connessione(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "db.mdb"))
        Dim agenti As New manager_tabella_agenti(assente)
        Dim agente As New tabella_agenti With {.id_gente = 1, .denominazione_agente = "MARIO ROSSI"}
        Assert.False(agenti.inserimento_record(agente))
        Assert.False(agenti.aggiornamento_record(agente))
        Assert.Equal(-1, agenti.contatore_record())
        Assert.False(agenti.elimina_record(agente))
        Dim annotazioni As New manager_tabella_annotazioni_documenti(assente)
        Dim nota As New tabella_annotazioni_documenti With {.id_annotazione = 1, .descrizione_annotazione = "FRAGILE"}
        Assert.False(annotazioni.inserimento_record(nota))
        Assert.False(annotazioni.aggiornamento_record(nota))
        Assert.Equal(-1, annotazioni.contatore_record())
        Assert.False(annotazioni.elimina_record(nota))
        Assert.Equal(8, Dialoghi.Messaggi.Where(Function(m) m.Contains("Could not find file")).Count())
    End Sub

    ''' <summary>A new warehouse ticked as default becomes the default the other forms load.</summary>
    <Fact>
    Public Sub Magazzino_predefinito_salvato()
        Dim cs = nuovo_database()
        Dim f As New qualera.view_lista_magazzini
        f.Show()
        ' Only the current row is saved: the seeded default is unticked and saved first.
        f.dtgrid.Item(3, 0).Value = False
        f.dtgrid.CurrentCell = f.dtgrid.Item(1, 0)
        f.btnsalva.PerformClick()
        f.btnnuovo.PerformClick()
        Dim riga = f.dtgrid.RowCount - 1
        f.dtgrid.Item(1, riga).Value = "DEPOSITO NORD"
        f.dtgrid.Item(2, riga).Value = "123"
        f.dtgrid.Item(3, riga).Value = True

        f.btnsalva.PerformClick()

        Dim pred = New manager_tabella_magazzini(cs).record_predefinito()
        Assert.Equal("DEPOSITO NORD", pred.denominazione)
        f.Dispose()
    End Sub

    ''' <summary>The default moved to a new warehouse in one save: the old one, unticked in the grid, is no
    ''' longer stored as default either.</summary>
    <Fact>
    Public Sub Magazzino_predefinito_spostato_resta_uno_solo()
        Dim cs = nuovo_database()
        Dim f As New qualera.view_lista_magazzini
        f.Show()
        f.dtgrid.Item(3, 0).Value = False
        f.btnnuovo.PerformClick()
        Dim riga = f.dtgrid.RowCount - 1
        f.dtgrid.Item(1, riga).Value = "DEPOSITO NORD"
        f.dtgrid.Item(3, riga).Value = True

        f.btnsalva.PerformClick()

        Dim predefiniti = New manager_tabella_magazzini(cs).elenco_record().Where(Function(m) m.predefinito).Select(Function(m) m.denominazione)
        Assert.Equal({"DEPOSITO NORD"}, predefiniti.ToArray())
        f.Dispose()
    End Sub

    ''' <summary>The default pallet type moved to another row and saved on that row: one default is left stored.</summary>
    <Fact>
    Public Sub Tipo_pedana_predefinito_spostato_resta_unico()
        Dim cs = nuovo_database()
        Dim man As New manager_tabella_pedane(cs)
        Assert.True(man.inserimento_record(New tabella_pedane With {.id = 1, .descrizione = "EPAL", .predefinito = True}))
        Assert.True(man.inserimento_record(New tabella_pedane With {.id = 2, .descrizione = "CHEP"}))
        Dim f As New qualera.view_lista_tp_pedane
        f.Show()
        Dim riga = Function(id As Integer) f.dtgrid.Rows.Cast(Of DataGridViewRow)().Single(Function(r) CInt(r.Cells(0).Value) = id).Index
        f.dtgrid.Item(2, riga(1)).Value = False
        f.dtgrid.Item(2, riga(2)).Value = True
        f.dtgrid.CurrentCell = f.dtgrid.Item(1, riga(2))

        f.btnsalva.PerformClick()

        Assert.Equal({"CHEP"}, man.elenco_record().Where(Function(p) p.predefinito).Select(Function(p) p.descrizione).ToArray())
        f.Dispose()
    End Sub

    ''' <summary>A VAT rate typed in view_aliquoteiva: a rate that is no number is refused, an exempt code at 0 is saved.</summary>
    <Fact>
    Public Sub Aliquota_iva_non_numerica_rifiutata_esente_a_zero_salvata()
        Dim cs = nuovo_database()
        Dim f As New qualera.view_aliquoteiva
        f.Show()
        f.tlsnuovo.PerformClick()
        f.txtcodice.Text = "N2.9"
        f.txtdescrizione.Text = "non soggette - prova"
        f.txtiva.Text = "ventidue"
        f.tlsinserisci.PerformClick()
        Assert.DoesNotContain(New manager_tabella_aliquoteiva(cs).elenco_record(), Function(a) a.codice_iva = "N2.9")

        f.txtiva.Text = "0"
        f.tlsinserisci.PerformClick()

        Dim salvate = New manager_tabella_aliquoteiva(cs).elenco_record().Where(Function(a) a.codice_iva = "N2.9").ToList()
        Assert.Single(salvate)
        Assert.Equal(0.0, salvate(0).iva)
        f.Dispose()
    End Sub

    ''' <summary>A bank typed in Ns. Banche is inserted and listed again.</summary>
    <Fact>
    Public Sub Banca_inserita_e_in_elenco()
        nuovo_database()
        Dim f As New qualera.view_nostrebanche
        f.Show()
        f.tlsnuovo.PerformClick()
        f.txtdenominazione.Text = "BANCA PROVA"
        f.txtiban.Text = "IT60X0542811101000000123456"

        f.tlsinserisci.PerformClick()
        f.Dispose()

        Dim lista As New qualera.view_nostrebanche
        lista.Show()
        Assert.Contains("BANCA PROVA", Enumerable.Range(0, lista.dtgrid.RowCount).Select(Function(r) CStr(lista.dtgrid.Item(1, r).Value)))
        lista.Dispose()
    End Sub

    ''' <summary>An edited counter number is written back to indici.</summary>
    <Fact>
    Public Sub Indice_modificato_salvato()
        Dim cs = nuovo_database()
        Dim f As New qualera.view_lista_indici
        f.Show()
        Dim id = CInt(f.dtgrid.Item(0, 0).Value)
        f.dtgrid.CurrentCell = f.dtgrid.Item(2, 0)
        f.dtgrid.Item(2, 0).Value = 77
        esegui(f, "dtgrid_CellEndEdit", f.dtgrid, New DataGridViewCellEventArgs(2, 0))

        f.tlssalva.PerformClick()

        Assert.Equal(77, New manager_tabella_indici(cs).dettagli_record(New tabella_indici With {.id = id}).numero)
        f.Dispose()
    End Sub

    ''' <summary>The letter typed in a document type's row is written when the cell is left.</summary>
    <Fact>
    Public Sub Tipo_documento_lettera_modificata()
        Dim cs = nuovo_database()
        Dim f As New qualera.view_lista_tipo_doc
        f.Show()
        Dim id = CInt(f.dtgrid.Item(0, 0).Value)
        f.dtgrid.CurrentCell = f.dtgrid.Item(3, 0)
        esegui(f, "dtgrid_CellClick", f.dtgrid, New DataGridViewCellEventArgs(3, 0))
        f.dtgrid.Item(3, 0).Value = "Z"

        esegui(f, "dtgrid_CellEndEdit", f.dtgrid, New DataGridViewCellEventArgs(3, 0))

        Assert.Equal("Z", New manager_tabella_tipo_documenti(cs).dettagli_record(New tabella_tipo_documenti With {.id_tipodocumento = id}).lettera)
        f.Dispose()
    End Sub

    ''' <summary>A letter typed in a row reached with the keyboard after a click on another row is written to its own type.</summary>
    <Fact>
    Public Sub Tipo_documento_lettera_modificata_in_un_altro_rigo()
        Dim cs = nuovo_database()
        Dim man As New manager_tabella_tipo_documenti(cs)
        Dim f As New qualera.view_lista_tipo_doc
        f.Show()
        Dim cliccato = CInt(f.dtgrid.Item(0, 0).Value)
        Dim modificato = CInt(f.dtgrid.Item(0, 1).Value)
        f.dtgrid.CurrentCell = f.dtgrid.Item(3, 0)
        esegui(f, "dtgrid_CellClick", f.dtgrid, New DataGridViewCellEventArgs(3, 0))
        f.dtgrid.CurrentCell = f.dtgrid.Item(3, 1)
        f.dtgrid.Item(3, 1).Value = "Z"

        esegui(f, "dtgrid_CellEndEdit", f.dtgrid, New DataGridViewCellEventArgs(3, 1))

        Assert.Equal("Z", man.dettagli_record(New tabella_tipo_documenti With {.id_tipodocumento = modificato}).lettera)
        Assert.Equal("", man.dettagli_record(New tabella_tipo_documenti With {.id_tipodocumento = cliccato}).lettera)
        f.Dispose()
    End Sub

    ''' <summary>A 25% markup on price list 1 sets the articles' first sale price from their net cost.</summary>
    <Fact>
    Public Sub Listino_elabora_prezzi_di_vendita()
        Dim cs = nuovo_database()
        Dim id = articolo(cs, "OLIO EVO", 80)
        Dim f As New qualera.view_lista_listino_vendite
        f.Show()
        f.dtgrid.CurrentCell = f.dtgrid.Item(2, 0)
        f.dtgrid.Item(2, 0).Value = 25
        esegui(f, "dtgrid_CellEndEdit", f.dtgrid, New DataGridViewCellEventArgs(2, 0))

        f.ElaboraPrezziDiVenditaToolStripMenuItem.PerformClick()

        Assert.Equal(100.0, New manager_tabella_articoli(cs).dettagli_record(New tabella_articoli With {.id_prodotto = id}).prezzo1, 6)
        Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains("Operazione avvenuta con successo"))
        f.Dispose()
    End Sub

    ''' <summary>Salva on a subject with no plots yet (an empty grid) does nothing and does not throw.</summary>
    <Fact>
    Public Sub Fondi_salva_senza_terreni_non_si_blocca()
        nuovo_database()
        Dim f As New qualera.view_fondi(1)
        f.Show()
        f.btnsalva.PerformClick()
        Assert.Equal(0, f.dtgrid.RowCount)
        f.Dispose()
    End Sub

    ''' <summary>A milling line with its oil article and yield is stored.</summary>
    <Fact>
    Public Sub Linea_lavorazione_salvata()
        Dim cs = nuovo_database()
        Dim olio = articolo(cs, "OLIO EVO", 0)
        Dim f As New qualera.view_linea_lavorazione
        f.Show()
        f.btnnuovo.PerformClick()
        Dim r = f.dtgrid.RowCount - 1
        f.dtgrid.Item(1, r).Value = "LINEA 2"
        f.dtgrid.Item(5, r).Value = olio
        f.dtgrid.Item(8, r).Value = "15"

        f.btnsalva.PerformClick()

        Dim linea = New manager_tabella_linea_lavorazione(cs).elenco_record().Single(Function(l) l.descrizione = "LINEA 2")
        Assert.Equal(olio, linea.fk_olio)
        Assert.Equal(15.0, linea.resa_olio)
        f.Dispose()
    End Sub

    ''' <summary>A bulk-oil blend rule is stored and listed again.</summary>
    <Fact>
    Public Sub Regola_olio_sfuso_salvata()
        Dim cs = nuovo_database()
        Dim scarico = articolo(cs, "OLIO A", 0)
        Dim carico = articolo(cs, "OLIO B", 0)
        Dim f As New qualera.view_lista_regole_olio_sfuso
        f.Show()
        ' No rule yet, so no current cell: Salva and Elimina do nothing.
        f.btnsalva.PerformClick()
        f.btnelimina.PerformClick()
        f.btnnuovo.PerformClick()
        Dim r = f.dtgrid.RowCount - 1
        f.dtgrid.Item(1, r).Value = "="
        f.dtgrid.Item(2, r).Value = scarico
        f.dtgrid.Item(7, r).Value = carico
        f.dtgrid.Item(12, r).Value = -8

        f.btnsalva.PerformClick()
        f.Dispose()
        ' Vintages of the loaded and the obtained article (the grid has no picker for them).
        sql(cs, "UPDATE regoleoliosfuso SET annatacarico='2023/2024',annataottenuto='2024/2025'")

        Dim lista As New qualera.view_lista_regole_olio_sfuso
        lista.Show()
        Assert.Equal(1, lista.dtgrid.RowCount)
        Assert.Equal(carico, CInt(lista.dtgrid.Item(7, 0).Value))
        Assert.Equal("2023/2024", lista.dtgrid.Item(10, 0).Value)
        Assert.Equal("2024/2025", lista.dtgrid.Item(19, 0).Value)
        ' Saved again from the list, an edited vintage is stored and the other one is kept.
        lista.dtgrid.CurrentCell = lista.dtgrid.Item(1, 0)
        lista.dtgrid.Item(5, 0).Value = "2022/2023"
        lista.btnsalva.PerformClick()
        Dim salvata = New manager_regole_olio_sfuso(cs).dettagli_record(New tabella_regole_olio_sfuso With {.idregola = CInt(lista.dtgrid.Item(0, 0).Value)})
        Assert.Equal("2022/2023", salvata.annatascarico)
        Assert.Equal("2023/2024", salvata.annatacarico)
        lista.Dispose()

        ' A database that cannot be opened: the error is shown and the call fails, it does not crash.
        Dim assente As New manager_regole_olio_sfuso(TestDb.Connessione(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "db.mdb")))
        Assert.Equal(-1, assente.contatore_record())
        Assert.False(assente.inserimento_record(New tabella_regole_olio_sfuso With {.idregola = 2}))
        Assert.Contains(Dialoghi.Messaggi, Function(m) m.Contains("Could not find file"))
    End Sub

    ''' <summary>
    ''' A grid click, as the mouse makes it: on the middle of the cell's content. The program's
    ''' Startup hooks every grid of a form once the form is up (Application.Idle); here it is called
    ''' in its place.
    ''' </summary>
    Private Shared ReadOnly programma As New qualera.My.MyApplication()

    Private Shared Sub clic(griglia As DataGridView, colonna As Integer, riga As Integer)
        esegui(programma, "aggancia_griglie", Nothing, EventArgs.Empty)
        griglia.CurrentCell = griglia(colonna, riga)
        Dim cella = griglia.GetCellDisplayRectangle(colonna, riga, False)
        Dim contenuto = griglia(colonna, riga).ContentBounds
        esegui(griglia, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, cella.X + contenuto.X + contenuto.Width \ 2, cella.Y + contenuto.Y + contenuto.Height \ 2, 0))
    End Sub

    ''' <summary>Status bar > Anno di esercizio: a new year, ticked as default, is saved and started by its Avvia link.</summary>
    <Fact>
    Public Sub Anno_di_esercizio_spuntato_si_salva_e_si_avvia_col_clic()
        Dim cs = nuovo_database()
        Dim f As New qualera.view_lista_anno_esercizio
        f.Show()
        f.btnnuovo.PerformClick()
        f.dtgrid(1, 0).Value = "2026"
        clic(f.dtgrid, 2, 0)
        f.btnsalva.PerformClick()
        Dim anni = New manager_tabella_anno_esercizio(cs).elenco_record()
        Assert.True(anni IsNot Nothing AndAlso anni.Single().predefinisci_anno, String.Join(" | ", Dialoghi.Messaggi))

        clic(f.dtgrid, 3, 0)
        Assert.Equal(DialogResult.OK, f.DialogResult)
        f.Dispose()
    End Sub

    ''' <summary>Anno di esercizio: a new row, not yet saved, typed as an existing year and deleted with all
    ''' its Yes answers, leaves that year's documents in place.</summary>
    <Fact>
    Public Sub Anno_di_esercizio_eliminare_una_riga_non_salvata_non_cancella_i_documenti_dell_anno()
        Dim cs = nuovo_database()
        Assert.True(New manager_tabella_anno_esercizio(cs).inserimento_record(New tabella_anno_esercizio With {.id_anno = 1, .anno_esercizio = 2025, .predefinisci_anno = True}))
        Dim man As New manager_tabella_testata_documenti(cs)
        Assert.True(man.inserimento_record(New tabella_testata_documenti With {.id_testata = man.contatore_record(2025), .anno = 2025, .fk_tipodoc = 2,
                                                                              .data_documento = Date.Today, .data_operazione = Date.Now, .numero_documento = 1}))
        Dim amministratore = qualera.Module1.info_account.amministratore
        qualera.Module1.info_account.amministratore = True
        Dim f As New qualera.view_lista_anno_esercizio
        Try
            f.Show()
            f.btnnuovo.PerformClick()
            f.dtgrid(1, 1).Value = "2025"
            Using MagazzinoTests.rispondi_ai_messaggi()
                f.btnelimina.PerformClick()
            End Using
        Finally
            qualera.Module1.info_account.amministratore = amministratore
            f.Dispose()
        End Try

        Assert.Equal(1, CInt(TestDb.valore(cs, "SELECT COUNT(*) FROM testata_documenti WHERE anno=2025")))
    End Sub

End Class
