Imports System.Reflection
Imports ixtelio
Imports qualera
Imports Xunit

''' <summary>
''' The jobs that call outside servers by name, run through the program's own code against the
''' stand-ins of stubs/servers, started on a fresh folder for each test (loopback, with the host
''' names mapped to 127.0.0.1 and the e-invoice certificate set up as .ci/run does). The program's
''' message boxes are closed by Dialoghi, which keeps their texts.
''' </summary>
Public Class ServersTests
    Implements IDisposable

    ''' <summary>
    ''' This VAT number is written into company record 1. It also builds every expected name: IT
    ''' followed by the number and a five-digit progressive for invoices, and the number plus .zip
    ''' for the FTP upload.
    ''' </summary>
    Private Const piva As String = "01234567890"
    ''' <summary>
    ''' Each instance gets its own temp folder, named with a GUID without dashes, where the servers
    ''' keep mail, FTP and exchange-service files. xUnit creates a new instance for every test, so
    ''' each test starts with an empty folder.
    ''' </summary>
    Private ReadOnly dati As String = Path.Combine(Path.GetTempPath(), "qualera_server_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly percorso_db As String
    Private ReadOnly cs As String

    ''' <summary>
    ''' The order is: servers started on the folder, then a fresh database copy, then the shared
    ''' connection string. This way every program call in the test uses this copy.
    ''' </summary>
    Public Sub New()
        servers.Server_stand_in.Avvia(dati)
        percorso_db = TestDb.NuovaCopia()
        cs = TestDb.Connessione(percorso_db)
        qualera.Module1.stringa_di_connesione = cs
        ' The company record 1 with its VAT number and e-invoice account.
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & percorso_db)
            cn.Open()
            Using cmd = cn.CreateCommand()
                ' Company 1 gets the VAT number and the e-invoice user and password. The same
                ' user;password pair is written to the exchange service's users file below, so
                ' sign-in with the stored account succeeds.
                cmd.CommandText = "UPDATE azienda SET denominazione='FRANTOIO ROSSI', partita_iva='" & piva & "', puserfe='frantoio', ppassfe='segreta&1' WHERE id_azienda=1"
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Directory.CreateDirectory(Path.Combine(dati, "sdi"))
        ' The file holds one line, user;password, ending with LF. The wrong-password test depends
        ' on a mismatch with this line.
        File.WriteAllText(Path.Combine(dati, "sdi", "utenti.txt"), "frantoio;segreta&1" & vbLf)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopping the servers after each test frees them for the next one. The temp folder is
        ' left in place.
        servers.Server_stand_in.Ferma()
    End Sub

    ''' <summary>The texts of the message boxes shown so far, one line each.</summary>
    Private Shared Function messaggi() As List(Of String)
        ' The list is copied while holding a lock on it, so assertions work on a snapshot rather
        ' than on the live list.
        SyncLock Dialoghi.Messaggi
            Return Dialoghi.Messaggi.ToList()
        End SyncLock
    End Function

    Private Shared Function esegui(oggetto As Object, nome As String, ParamArray argomenti() As Object) As Object
        ' esegui reaches private handlers and methods by name through reflection. A missing name
        ' makes Invoke fail on Nothing, and any exception thrown by the method comes back wrapped
        ' in a TargetInvocationException.
        Return oggetto.GetType().GetMethod(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(oggetto, argomenti)
    End Function

    ''' <summary>
    ''' The invoice is minimal. cedente serves as both the transmitter id and the seller's VAT id,
    ''' cessionario is the buyer's VAT id, and numero is the document number, with type TD01. There
    ''' are no body lines.
    ''' </summary>
    Private Shared Function fattura_xml(cedente As String, cessionario As String, numero As String) As String
        Return "<?xml version=""1.0"" encoding=""UTF-8""?><p:FatturaElettronica versione=""FPR12"" xmlns:p=""http://ivaservizi.agenziaentrate.gov.it/docs/xsd/fatture/v1.2"">" &
            "<FatturaElettronicaHeader><DatiTrasmissione><IdTrasmittente><IdPaese>IT</IdPaese><IdCodice>" & cedente & "</IdCodice></IdTrasmittente></DatiTrasmissione>" &
            "<CedentePrestatore><DatiAnagrafici><IdFiscaleIVA><IdPaese>IT</IdPaese><IdCodice>" & cedente & "</IdCodice></IdFiscaleIVA><Anagrafica><Denominazione>OLEIFICIO " & cedente & "</Denominazione></Anagrafica></DatiAnagrafici></CedentePrestatore>" &
            "<CessionarioCommittente><DatiAnagrafici><IdFiscaleIVA><IdPaese>IT</IdPaese><IdCodice>" & cessionario & "</IdCodice></IdFiscaleIVA><Anagrafica><Denominazione>CLIENTE</Denominazione></Anagrafica></DatiAnagrafici></CessionarioCommittente>" &
            "</FatturaElettronicaHeader><FatturaElettronicaBody><DatiGenerali><DatiGeneraliDocumento><TipoDocumento>TD01</TipoDocumento><Data>2024-03-05</Data><Numero>" & numero & "</Numero></DatiGeneraliDocumento></DatiGenerali></FatturaElettronicaBody></p:FatturaElettronica>"
    End Function

    <Fact>
    Public Sub Il_messaggio_scritto_al_fornitore_si_rilegge_nell_elenco()
        Dim scrivi As New crea_notifica
        scrivi.Show()
        scrivi.TextBox1.Text = "Richiesta di assistenza sulle moliture"
        ' The handler is called with the button as sender, just as a click would call it.
        esegui(scrivi, "Button1_Click", scrivi.Button1, EventArgs.Empty)
        ' Assert.Collection with one inspector also requires that exactly one message box was
        ' shown.
        Assert.Collection(messaggi(), Sub(m) Assert.Contains("Messaggio inviato correttamente", m))

        Dim elenco As New view_elenco_notifiche
        elenco.Show()
        ' The list reads the message back: column 1 holds the text and column 0 the date it was
        ' written.
        Assert.Equal(1, elenco.dtgrid.RowCount)
        Assert.Equal("Richiesta di assistenza sulle moliture", elenco.dtgrid.Item(1, 0).Value)
        Assert.Equal(Date.Today, CDate(elenco.dtgrid.Item(0, 0).Value).Date)
        elenco.Dispose()
    End Sub

    <Fact>
    Public Sub La_email_parte_verso_ogni_destinatario_col_profilo_smtp()
        Dim mng As New manager_tabella_email(cs)
        ' The profile sends to the local SMTP port with neither SSL nor credentials.
        Dim profilo As New tabella_email With {.id_email = 1, .mittente = "frantoio@example.it", .password = "pw", .porta = CStr(servers.Server_stand_in.porta_smtp),
                                               .hostsmtp = "127.0.0.1", .ssl = False, .credenziali = False}
        Assert.True(mng.inserimento_record(profilo))
        Dim email As tabella_email = mng.dettagli_record(New tabella_email With {.id_email = 1})
        ' The recipients are separated by semicolons and end with a trailing one. Exactly two
        ' mails are expected, so the empty piece after the last semicolon must not produce a
        ' third.
        email.destinatario = "a@example.it;b@example.it;"
        email.oggetto = "Fattura 7"
        email.corpo = "In allegato la fattura."

        Assert.True(mng.invia_email(email))

        ' The SMTP server stores each delivered message as its own file under posta, so the file
        ' count equals the number of sends.
        Dim posta = Directory.GetFiles(Path.Combine(dati, "posta")).Select(Function(f) File.ReadAllText(f)).ToList()
        Assert.Equal(2, posta.Count)
        Assert.Contains(posta, Function(m) m.Contains("To: a@example.it") AndAlso m.Contains("Subject: Fattura 7"))
        Assert.Contains(posta, Function(m) m.Contains("To: b@example.it") AndAlso m.Contains("From: frantoio@example.it"))
    End Sub

    <Fact>
    Public Sub La_email_dopo_un_invio_fallito_non_parte_verso_il_destinatario_di_prima()
        Dim mng As New manager_tabella_email(cs)
        Assert.True(mng.inserimento_record(New tabella_email With {.id_email = 1, .mittente = "frantoio@example.it", .password = "pw", .porta = CStr(servers.Server_stand_in.porta_smtp),
                                                                   .hostsmtp = "127.0.0.1", .ssl = False, .credenziali = False}))
        Dim email As tabella_email = mng.dettagli_record(New tabella_email With {.id_email = 1})
        email.destinatario = "cliente@example.it"
        email.oggetto = "Fattura 7"
        email.corpo = "In allegato la fattura."
        ' The server is down: the send fails.
        servers.Server_stand_in.Ferma()
        ' With no server listening, invia_email reports the failure as False rather than throwing.
        Assert.False(mng.invia_email(email))

        ' Back up, the same form sends another message to someone else.
        servers.Server_stand_in.Avvia(dati)
        email.destinatario = "fornitore@example.it"
        email.oggetto = "Ordine 8"
        Assert.True(mng.invia_email(email))

        Dim posta = Directory.GetFiles(Path.Combine(dati, "posta")).Select(Function(f) File.ReadAllText(f)).ToList()
        ' A single inspector means exactly one stored message, addressed only to the new
        ' recipient. A recipient kept from the failed attempt would appear in that message or as a
        ' second file.
        Assert.Collection(posta, Sub(m)
                                     Assert.Contains("To: fornitore@example.it", m)
                                     Assert.DoesNotContain("cliente@example.it", m)
                                 End Sub)
    End Sub

    <Fact>
    Public Sub Il_database_zippato_arriva_al_server_ftp()
        ' The menu handler zips the database found at path_db, so path_db is pointed at this
        ' test's copy.
        qualera.My.Settings.path_db = percorso_db
        Dim menu As New view_menu
        esegui(menu, "InviaDatabaseFtpToolStripMenuItem_Click", menu, EventArgs.Empty)

        Dim locale As String = "C:\dratezo_basedati\" & piva & ".zip"
        Dim remoto As String = Path.Combine(dati, "ftp", "archivio", "ftbdb", piva & ".zip")
        Dim fine As Date = Date.Now.AddSeconds(20)
        ' The upload can finish after the handler returns. The loop pumps messages for up to 20
        ' seconds until the remote file exists and has the same length as the local zip.
        Do While Date.Now < fine AndAlso Not (File.Exists(remoto) AndAlso New FileInfo(remoto).Length = New FileInfo(locale).Length)
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        ' Only the confirmation box is expected: no error or completion box appears.
        Assert.Collection(messaggi(), Sub(m) Assert.Contains("Sei sicuro di voler procedere?", m))
        ' A byte-for-byte comparison confirms the uploaded archive is identical to the local one.
        Assert.Equal(File.ReadAllBytes(locale), File.ReadAllBytes(remoto))
        menu.Dispose()
    End Sub

    <Fact>
    Public Sub La_versione_corrente_si_scarica_dal_server_degli_aggiornamenti()
        Directory.CreateDirectory(Path.Combine(dati, "aggiornamenti", "app"))
        ' The update server serves aggiornamenti/app/versionecorrente.txt from the folder. The
        ' method copies its content into the fixed local folder.
        File.WriteAllText(Path.Combine(dati, "aggiornamenti", "app", "versionecorrente.txt"), "4.2.1")
        Dim avvio As New view_avvio

        ' The method returns True on success. Its name is used exactly as spelled in the form.
        Assert.True(esegui(avvio, "dowload_aggiornamento_versione"))
        Assert.Equal("4.2.1", File.ReadAllText("C:\dratezo_basedati\versionecorrente.txt"))
        avvio.Dispose()
    End Sub

    <Fact>
    Public Sub La_fattura_elettronica_inviata_segna_la_testata_e_se_ne_legge_lo_stato()
        Dim mng As New manager_bancadati
        Assert.True(mng.apri_connessione())
        Dim tipo = New manager_tabella_tipo_documenti(cs).elenco_record()(0)
        ' Header 1 of year 2024 is inserted directly, using the first document type in the list.
        ' invia_fattura below is given the same id and year so it can mark this header.
        Assert.True(mng.inserimento_record_tabella_testataDocumento(New model_testata_documento With {.id_testata = 1, .anno = 2024, .fk_tipodoc = tipo.id_tipodocumento,
                    .fk_anagrafica = 3, .numero_documento = 7, .data_documento = New Date(2024, 3, 5), .data_operazione = New Date(2024, 3, 5)}))
        mng.chiudi_connessione()
        Dim file_xml As String = Path.Combine(dati, "IT" & piva & "_00007.xml")
        File.WriteAllText(file_xml, fattura_xml(piva, "09876543210", "7"))

        Dim json As New json_date
        ' The token comes from signing in with the pair written to the users file. It must be
        ' passed to both the send and the later state query.
        Dim token As String = json.chiama_token("frantoio", "segreta&1")
        Assert.True(json.invia_fattura(token, file_xml, 1, 2024, Path.GetFileName(file_xml)))

        Dim nome_sdi As String
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & percorso_db)
            cn.Open()
            Using cmd = cn.CreateCommand()
                ' Filtering on inviatasdi=1 means a row comes back only if the send marked the
                ' header. idfe then holds the name the service assigned to the invoice.
                cmd.CommandText = "SELECT idfe FROM testata_documenti WHERE id_testata=1 AND anno=2024 AND inviatasdi=1"
                nome_sdi = CStr(cmd.ExecuteScalar())
            End Using
        End Using
        Assert.StartsWith("IT" & piva & "_", nome_sdi)
        Assert.Equal("Inviata", json.stato_fattura_inviata_sdi(token, nome_sdi))
        ' A successful send and state query show no message box at all.
        Assert.Empty(messaggi())
    End Sub

    <Fact>
    Public Sub Con_la_password_errata_il_token_e_vuoto_e_si_mostra_l_errore_del_servizio()
        Dim token As String = New json_date().chiama_token("frantoio", "sbagliata")
        ' A rejected sign-in returns an empty token rather than throwing, and shows the service's
        ' error text in a message box.
        Assert.Equal("", token)
        Assert.Collection(messaggi(), Sub(m) Assert.Contains("Utente, password o token di rinnovo non validi", m))
    End Sub

    <Fact>
    Public Sub Le_fatture_passive_ricevute_si_scaricano_una_volta_sola()
        Dim ricevute As String = Path.Combine(dati, "sdi", "ricevute")
        Directory.CreateDirectory(ricevute)
        ' Two of the received invoices name this company's VAT number as buyer. The third names
        ' another buyer, so only the first two should be downloaded.
        File.WriteAllText(Path.Combine(ricevute, "IT11111111111_00001.xml"), fattura_xml("11111111111", piva, "A1"))
        File.WriteAllText(Path.Combine(ricevute, "IT22222222222_00001.xml"), fattura_xml("22222222222", piva, "B1"))
        File.WriteAllText(Path.Combine(ricevute, "IT33333333333_00001.xml"), fattura_xml("33333333333", "55555555555", "C1"))
        Dim cartella As String = Path.Combine(dati, "xmlPassive")

        Dim forma As New downloadFatturepassiveSdi With {.abilitaAruba = True}
        forma.Show()
        forma.txtpath.Text = cartella
        esegui(forma, "scarica")
        ' The second download must find nothing new. The messages report 2 and then 0, so invoices
        ' already downloaded are skipped.
        esegui(forma, "scarica")

        Assert.Collection(messaggi(), Sub(m) Assert.Contains("Fatture scaricate: 2", m), Sub(m) Assert.Contains("Fatture scaricate: 0", m))
        Assert.True(File.Exists(cartella & "\IT11111111111_00001.xml"))
        Assert.True(File.Exists(cartella & "\IT22222222222_00001.xml"))
        forma.Dispose()
    End Sub

    <Fact>
    Public Sub La_fattura_spuntata_nell_elenco_documenti_si_invia_allo_sdi()
        AvvioTests.Menu_in_demo(percorso_db)
        Dim tst = DocumentiTests.documento_con_due_righe(cs, 2)
        ' The stylesheet the program copies beside the invoice, where it looks for it next to the running executable.
        Dim foglio = "Schema_del_file_xml_FatturaPA_versione_1.2.xsl"
        ' The stylesheet is copied with overwrite set, so a copy left by an earlier run doesn't
        ' make File.Copy fail.
        File.Copy(Path.Combine(TestDb.CartellaProgetto(), "qualera", "src", "report", foglio), Application.StartupPath & "\report\" & foglio, True)

        Dim lista As New view_lista_documenti
        ' The Load and filter handlers are invoked directly to fill the grid, which must then hold
        ' the single document.
        esegui(lista, "view_lista_documenti_Load", lista, EventArgs.Empty)
        esegui(lista, "btnfiltra_Click", lista.btnfiltra, EventArgs.Empty)
        Assert.Equal(1, lista.dtgrid.RowCount)
        ' Column 1 is the selection check box in this grid. Only checked rows are sent.
        lista.dtgrid.Item(1, 0).Value = True
        esegui(lista, "InviaSdiToolStripMenuItem_Click", lista, EventArgs.Empty)

        Assert.Collection(messaggi(), Sub(m) Assert.Contains("Sei sicuro di voler inviare le fatture", m), Sub(m) Assert.Contains("Fatture inviate: 1", m))
        Dim nome As String = "IT" & piva & "_00001.xml"
        ' The exchange service stores each sent file under sdi/inviate by its name. The line
        ' descriptions show the document's lines made it into the XML.
        Dim inviata As String = File.ReadAllText(Path.Combine(dati, "sdi", "inviate", nome))
        Assert.Contains("OLIO EVO LATTA", inviata)
        Assert.Contains("SANSA VERGINE", inviata)
        Dim letto = New manager_tabella_testata_documenti(cs).dettagli_record(New tabella_testata_documenti With {.id_testata = tst.id_testata, .anno = tst.anno})
        Assert.True(letto.inviata_sdi)
        Assert.Equal(nome, letto.nome_fattura_elettronica)
        ' Stato asks the exchange service for the state of the checked invoice and shows it in the Stato column.
        lista.dtgrid.Item(1, 0).Value = True
        esegui(lista, "CaricaStatoFattureElettronicheSSdiToolStripMenuItem_Click", lista, EventArgs.Empty)
        Assert.Equal("Inviata", lista.dtgrid.Item("stato", 0).Value)
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub Le_fatture_spuntate_in_gestione_documenti_si_inviano_allo_sdi_una_per_volta()
        Dim tst = DocumentiTests.documento_con_due_righe(cs, 2)
        Dim gestione As New viewdocumentiGest
        gestione.Show()
        ' The private filter field is set by reflection to a range covering the whole current
        ' year, so carica_documenti can find the document just created.
        gestione.GetType().GetField("infoTestatadocumento", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(gestione, New model_testata_documento With {.dal = New Date(Date.Today.Year, 1, 1), .al = New Date(Date.Today.Year, 12, 31)})
        esegui(gestione, "carica_documenti")
        ' In this grid the check box is column 0.
        gestione.dtgrid.Item(0, 0).Value = True
        gestione.InviaPortaleSdiToolStripMenuItem.PerformClick()
        ' The form's timers sign in and send, behind the waiting panel, until the summary.
        Dim limite As Date = Date.Now.AddSeconds(30)
        ' Panel7 stays visible while the timers work. The loop pumps messages until it hides or 30
        ' seconds pass.
        Do While gestione.Panel7.Visible And Date.Now < limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop

        Assert.Collection(messaggi(), Sub(m) Assert.Contains("Sei sicuro di voler inviare le fatture", m), Sub(m) Assert.Contains("Fatture inviate: 1 - con errori: 0", m))
        ' Single requires exactly one stored file, matching one checked invoice sent once.
        Dim inviata As String = File.ReadAllText(Directory.GetFiles(Path.Combine(dati, "sdi", "inviate"), "*.xml").Single())
        Assert.Contains("OLIO EVO LATTA", inviata)
        Assert.Contains("SANSA VERGINE", inviata)
        Dim letto = New manager_tabella_testata_documenti(cs).dettagli_record(New tabella_testata_documenti With {.id_testata = tst.id_testata, .anno = tst.anno})
        Assert.True(letto.inviata_sdi)
        Assert.Equal("IT" & piva & "_00001.xml", letto.nome_fattura_elettronica)
        gestione.Dispose()
    End Sub

    <Fact>
    Public Sub Le_fatture_generate_e_poi_inviate_dall_elenco_portano_il_progressivo_del_loro_nome()
        AvvioTests.Menu_in_demo(percorso_db)
        DocumentiTests.documento_con_due_righe(cs, 2)
        DocumentiTests.documento_con_due_righe(cs, 2)
        Dim foglio = "Schema_del_file_xml_FatturaPA_versione_1.2.xsl"
        File.Copy(Path.Combine(TestDb.CartellaProgetto(), "qualera", "src", "report", foglio), Application.StartupPath & "\report\" & foglio, True)
        Dim lista As New view_lista_documenti
        esegui(lista, "view_lista_documenti_Load", lista, EventArgs.Empty)
        esegui(lista, "btnfiltra_Click", lista.btnfiltra, EventArgs.Empty)

        ' Genera xml names both (_00001, _00002), then Sdi sends them, each with the number of its name.
        For Each voce In {"GeneraFattureToolStripMenuItem_Click", "InviaSdiToolStripMenuItem_Click"}
            lista.dtgrid.Item(1, 0).Value = True
            lista.dtgrid.Item(1, 1).Value = True
            ' The helper is kept active only around each handler call and disposed straight after
            ' it.
            Using MagazzinoTests.rispondi_con_percorso(dati)
                esegui(lista, voce, lista, EventArgs.Empty)
            End Using
        Next
        For Each numero In {"00001", "00002"}
            Dim inviata = XDocument.Load(Path.Combine(dati, "sdi", "inviate", "IT" & piva & "_" & numero & ".xml"))
            ' Each stored file's ProgressivoInvio must equal the five-digit part of its own name,
            ' so 00001 and 00002 can't be swapped or repeated.
            Assert.Equal(numero, inviata.Descendants("ProgressivoInvio").Single().Value)
        Next
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub La_fattura_inviata_dalla_stampa_documento_tiene_il_nome_del_file()
        AvvioTests.Menu_in_demo(percorso_db)
        Dim tst = DocumentiTests.documento_con_due_righe(cs, 2)
        Dim foglio = "Schema_del_file_xml_FatturaPA_versione_1.2.xsl"
        File.Copy(Path.Combine(TestDb.CartellaProgetto(), "qualera", "src", "report", foglio), Application.StartupPath & "\report\" & foglio, True)

        ' Stampa documento ▸ Stampa fattura elettronica per visione, then Invio fattura elettronica Sdi, both
        ' answered Yes. The preview's opening of its file fails under Mono once the file is written.
        Dim f As New view_stampa_documento(tst.id_testata, tst.anno, "")
        f.Show()
        Using MagazzinoTests.rispondi_con_percorso(dati)
            ' Record.Exception lets the test go on to the send. The exception it catches is not
            ' checked.
            Record.Exception(Sub() esegui(f, "Button8_Click", f.Button8, EventArgs.Empty))
            esegui(f, "Button7_Click", f.Button7, EventArgs.Empty)
            ' A second send from the same window is refused: the invoice reaches the service once.
            esegui(f, "Button7_Click", f.Button7, EventArgs.Empty)
        End Using
        ' Only one XML under sdi/inviate, after two clicks on Button7, shows the second send was
        ' refused.
        Assert.Single(Directory.GetFiles(Path.Combine(dati, "sdi", "inviate"), "*.xml"))

        ' The send takes the document's own number, not the preview's 00000.
        Dim nome As String = "IT" & piva & "_00001.xml"
        Assert.Equal("00001", XDocument.Load(Path.Combine(dati, "sdi", "inviate", nome)).Descendants("ProgressivoInvio").Single().Value)
        ' The header keeps the name, which the list's Scarica needs.
        Assert.Equal(nome, New manager_tabella_testata_documenti(cs).dettagli_record(tst).nome_fattura_elettronica)
        f.Dispose()
    End Sub

End Class
