Imports System.Reflection
Imports ixtelio
Imports qualera

''' <summary>
''' Staff, clock-ins, opportunities, maintenance, e-mail, accounts, vendor messages and the Help
''' utilities, run through the program's own forms as the menu opens them, each on
''' its own copy of the template database. The program's message boxes are closed by Dialoghi; a
''' modal form the code opens is handled by al_dialogo as a user would fill it.
''' </summary>
Public Class PersonaleTests
    Implements IDisposable

    ''' <summary>
    ''' Per-instance folder with a unique name. It serves as the data folder of the local servers
    ''' and as the prefix of the spreadsheet file.
    ''' </summary>
    Private ReadOnly dati As String = Path.Combine(Path.GetTempPath(), "qualera_personale_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly percorso_db As String
    Private ReadOnly cs As String

    ''' <summary>
    ''' Each test gets its own database copy, and the program's globals and settings are pointed at
    ''' it before any form is created.
    ''' </summary>
    Public Sub New()
        percorso_db = TestDb.NuovaCopia()
        cs = TestDb.Connessione(percorso_db)
        qualera.Module1.stringa_di_connesione = cs
        qualera.My.Settings.path_db = percorso_db
        ' The working year is the current one, because the tests build all their dates from
        ' Date.Today.Year.
        qualera.My.Settings.anno_esercizio_incorso = Date.Today.Year
    End Sub

    ''' <summary>
    ''' Stops the servers that some tests start and clears the licence globals that the
    ''' vendor-message test sets, so no later test sees them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        servers.Server_stand_in.Ferma()
        qualera.Module1.demo_licenza = ""
        qualera.Module1.abbonamento_licenza = ""
        qualera.Module1.piva_licenza = ""
        qualera.Module1.scadenza_licenza = ""
    End Sub

    ''' <summary>
    ''' Returns a snapshot taken under the lock, so assertions iterate a list that the message-box
    ''' watch cannot change underneath them.
    ''' </summary>
    Private Shared Function messaggi() As List(Of String)
        SyncLock Dialoghi.Messaggi
            Return Dialoghi.Messaggi.ToList()
        End SyncLock
    End Function

    ''' <summary>
    ''' Invokes a handler by name, including private ones, as a click would. A name that is missing
    ''' makes GetMethod return Nothing and the call throw; an overloaded name makes GetMethod throw.
    ''' </summary>
    Private Shared Function esegui(oggetto As Object, nome As String, ParamArray argomenti() As Object) As Object
        Return oggetto.GetType().GetMethod(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(oggetto, argomenti)
    End Function

    Private Shared Function campo(oggetto As Object, nome As String) As Object
        Return oggetto.GetType().GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(oggetto)
    End Function

    ''' <summary>
    ''' When the code opens a modal form of type T, the action fills it as a user would (its loop
    ''' runs the timer on the same thread); one left open is closed after five seconds.
    ''' </summary>
    Private Shared Sub al_dialogo(Of T As Form)(azione As Action(Of T))
        ' Must be set up before the call that opens the modal form, because ShowDialog blocks the
        ' test until the form closes. The 100 ms timer ticks inside that modal loop and looks for
        ' the first visible form of type T.
        Dim orologio As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler orologio.Tick, Sub()
                                      Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                      If f Is Nothing Then Return
                                      ' The timer is stopped and disposed before the action runs.
                                      ' Otherwise a modal form that the action itself opens would
                                      ' run a nested loop, and the timer would fire again on the
                                      ' same form.
                                      orologio.Stop()
                                      orologio.Dispose()
                                      azione(f)
                                      ' A form the action could not close is closed later, so the test fails instead of waiting.
                                      Dim scorta As New Windows.Forms.Timer With {.Interval = 5000}
                                      AddHandler scorta.Tick, Sub()
                                                                  scorta.Dispose()
                                                                  ' Skips a form the action already closed or
                                                                  ' disposed.
                                                                  If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                                              End Sub
                                      scorta.Start()
                                  End Sub
        orologio.Start()
    End Sub

    Private Shared Function doppio_clic(riga As Integer) As DataGridViewCellEventArgs
        ' Event arguments for a double-click on column 1 of the given row.
        Return New DataGridViewCellEventArgs(1, riga)
    End Function

    ''' <summary>An employee saved through the staff-record form.</summary>
    Private Sub salva_dipendente(nome As String, ore As String)
        Dim scheda As New view_dettagli_dipendenti
        ' Show runs the form's Load before its fields are filled.
        scheda.Show()
        scheda.txtdenominazione.Text = nome
        scheda.txtore.Text = ore
        ' The start date is the first of January of the current year. No end date is given.
        scheda.txtdatainiz.Text = "01/01/" & Date.Today.Year
        ' The save handler is called straight away, with the save button as sender. Its success
        ' message is the one later tests expect.
        esegui(scheda, "btnsalva_Click", scheda.btnsalva, EventArgs.Empty)
        scheda.Dispose()
    End Sub

    <Fact>
    Public Sub il_dipendente_salvato_senza_data_fine_si_ritrova_nell_elenco_e_si_riapre()
        salva_dipendente("MARIO BIANCHI", "08:00")

        Dim scheda As New view_dettagli_dipendenti
        scheda.Show()
        Dim righe As New List(Of String)
        ' Registered before btncerca because the search opens the employee list modally. The
        ' action records every name in column 1, then double-clicks the first row to load it back
        ' into the record form.
        al_dialogo(Of view_lista_dipendenti)(Sub(elenco)
                                                  righe.AddRange(elenco.dtgrid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
                                                  elenco.dtgrid.CurrentCell = elenco.dtgrid.Item(1, 0)
                                                  esegui(elenco, "dtgrid_CellDoubleClick", elenco.dtgrid, doppio_clic(0))
                                              End Sub)
        esegui(scheda, "btncerca_Click", scheda.btncerca, EventArgs.Empty)
        ' Exactly one employee is listed, and every field is filled again from the saved record.
        Assert.Equal({"MARIO BIANCHI"}, righe)
        Assert.Equal("MARIO BIANCHI", scheda.txtdenominazione.Text)
        Assert.Equal("08:00", scheda.txtore.Text)
        ' Saved with no end date: the form stays open with the end date empty.
        Assert.False(scheda.IsDisposed)
        Assert.Equal("01/01/" & Date.Today.Year, scheda.txtdatainiz.Text)
        ' The masked end-date box shows only its separators when it is empty.
        Assert.Equal("  /  /", scheda.txtdatafine.Text)
        ' The whole test produces just one message, the one from the save.
        Assert.Collection(messaggi(), Sub(m) Assert.Contains("Inserimento avvenuto con successo", m))
        scheda.Dispose()
    End Sub

    <Fact>
    Public Sub le_timbrature_inserite_dal_giorno_si_elencano_e_si_sommano()
        salva_dipendente("MARIO BIANCHI", "08:00")
        Dim lista As New view_lista_timbrature
        lista.Show()
        ' Picking a date in the month fills the grid with one row per day of that month, hence 31
        ' rows.
        lista.DateTimePicker1.Value = New Date(Date.Today.Year, 3, 1)
        ' Button1 opens the employee list modally. Its first row is picked with a double-click,
        ' which fills txtsoggetto.
        al_dialogo(Of view_lista_dipendenti)(Sub(elenco)
                                                  elenco.dtgrid.CurrentCell = elenco.dtgrid.Item(1, 0)
                                                  esegui(elenco, "dtgrid_CellDoubleClick", elenco.dtgrid, doppio_clic(0))
                                              End Sub)
        esegui(lista, "Button1_Click", lista.Button1, EventArgs.Empty)
        Assert.Equal("MARIO BIANCHI", lista.txtsoggetto.Text)
        Assert.Equal(31, lista.dtgrid.RowCount)

        ' 3 March: 08:00-12:00 and 13:00-17:30 (half an hour over); 4 March: 08:00-12:00 only.
        Dim previste As New List(Of String)
        ' Two days of clock-ins. The second day has its afternoon pair left empty.
        Dim giorni = {({"08:00", "12:00", "13:00", "17:30"}), ({"08:00", "12:00", "", ""})}
        For g As Integer = 0 To 1
            Dim orari = giorni(g)
            ' Each day form is modal, so its handler is queued before the double-click that opens
            ' it. It records the expected hours shown and saves the typed times.
            al_dialogo(Of view_dettagli_timbrature)(Sub(giorno)
                                                         previste.Add(giorno.txtore.Text)
                                                         giorno.txte1.Text = orari(0)
                                                         giorno.txtu1.Text = orari(1)
                                                         giorno.txte2.Text = orari(2)
                                                         giorno.txtu2.Text = orari(3)
                                                         esegui(giorno, "btnsalva_Click", giorno.btnsalva, EventArgs.Empty)
                                                     End Sub)
            ' Rows 2 and 3 are the third and fourth day of the month, counting from 0.
            esegui(lista, "dtgrid_CellDoubleClick", lista.dtgrid, doppio_clic(2 + g))
        Next
        esegui(lista, "Button2_Click", lista.Button2, EventArgs.Empty)
        ' Both days showed the employee's daily hours of 08:00 as expected.
        Assert.Equal({"08:00", "08:00"}, previste)

        ' On the first day 4:00 + 4:30 = 8:30 are worked. Column 10 gets the 08:00 up to the
        ' expected hours, column 11 the 00:30 above them, and column 12 a shortfall of 00:00.
        Assert.Equal({"08:00", "12:00", "13:00", "17:30", "08:00", "00:30", "00:00"},
                     {2, 3, 4, 5, 10, 11, 12}.Select(Function(c) CStr(lista.dtgrid.Item(c, 2).Value)).ToArray())
        ' The second day works only 4:00 of the 08:00 expected, so the shortfall is 04:00. The
        ' totals are 8:00 + 4:00 = 12:00 ordinary, 00:30 extra and 04:00 short.
        Assert.Equal("04:00", lista.dtgrid.Item(12, 3).Value)
        Assert.Equal("12:00", lista.txttotord.Text)
        Assert.Equal("00:30", lista.txttotstrord.Text)
        Assert.Equal("04:00", lista.txttotass.Text)
        Assert.Collection(messaggi(), Sub(m) Assert.Contains("Inserimento avvenuto con successo", m))
        lista.Dispose()
    End Sub

    <Fact>
    Public Sub la_manutenzione_salvata_col_suo_tipo_si_trova_nell_elenco_con_la_scadenza()
        Dim scheda As New viewdettagligestionemanutenzione
        scheda.Show()
        ' The type is made and picked in the plan form the type button opens.
        al_dialogo(Of viewdettaglimanutenzioni)(Sub(tipi)
                                                      esegui(tipi, "btnnuovo_Click", tipi.btnnuovo, EventArgs.Empty)
                                                      tipi.dtgrid.Item(1, 0).Value = "Revisione annuale"
                                                      tipi.dtgrid.Item(2, 0).Value = "365"
                                                      esegui(tipi, "btnsalva_Click", tipi.btnsalva, EventArgs.Empty)
                                                      esegui(tipi, "dtgrid_CellDoubleClick", tipi.dtgrid, doppio_clic(0))
                                                  End Sub)
        esegui(scheda, "Button6_Click", scheda.Button6, EventArgs.Empty)
        Assert.Equal("Revisione annuale", scheda.txtmanutenzione.Text)
        scheda.txtdtop.Text = "10/03/" & Date.Today.Year
        scheda.txtseriale.Text = "SN-123"
        scheda.txtannotazione.Text = "Frangitore"
        esegui(scheda, "btnsalva_Click", scheda.btnsalva, EventArgs.Empty)
        ' The serial box is emptied after a successful save, which shows the form was reset.
        Assert.Equal("", scheda.txtseriale.Text)

        Dim righe As Integer
        Dim trovata() As String = Nothing
        ' Queued before the list menu item opens the list modally. The action reads columns 3, 2,
        ' 6, 8 and 13 of the only row, then double-clicks it to reopen the record.
        al_dialogo(Of viewelencomanutenzioni)(Sub(elenco)
                                                    righe = elenco.dtgrid.RowCount
                                                    trovata = {3, 2, 6, 8, 13}.Select(Function(c) CStr(elenco.dtgrid.Item(c, 0).Value)).ToArray()
                                                    elenco.dtgrid.CurrentCell = elenco.dtgrid.Item(3, 0)
                                                    esegui(elenco, "dtgrid_CellDoubleClick", elenco.dtgrid, doppio_clic(0))
                                                End Sub)
        esegui(scheda, "ElencoToolStripMenuItem_Click", scheda.ElencoToolStripMenuItem, EventArgs.Empty)
        Assert.Equal(1, righe)
        ' The expected columns are the operation date, the due date one year later, the type, the
        ' serial and the note.
        Assert.Equal({"10/03/" & Date.Today.Year, "10/03/" & (Date.Today.Year + 1), "Revisione annuale", "SN-123", "Frangitore"}, trovata)
        Assert.Equal("SN-123", scheda.txtseriale.Text)
        Assert.Equal("Revisione annuale", scheda.txtmanutenzione.Text)
        Assert.Equal(New Date(Date.Today.Year, 3, 10), CDate(scheda.txtdtop.Text))
        ' Two success messages are expected: the type save and the maintenance save.
        Assert.Collection(messaggi(), Sub(m) Assert.Contains("Inserimento avvenuto con successo", m), Sub(m) Assert.Contains("Inserimento avvenuto con successo", m))
        scheda.Dispose()
    End Sub

    ''' <summary>The period reaches the query as a month-first date literal on a machine whose date separator is not a slash.</summary>
    <Fact>
    Public Sub l_elenco_delle_manutenzioni_trova_il_periodo_anche_col_separatore_di_data_punto()
        Dim mng As New managergstionetipomanutenzioni(cs)
        Assert.True(mng.inserimento_record(New tabellagestionemanutenzioni With {.idmanu = 1, .anno = 2026, .datamanu = New Date(2026, 3, 10), .seriale = "SN-123"}))
        Dim cultura = Threading.Thread.CurrentThread.CurrentCulture
        Dim elenco As List(Of tabellagestionemanutenzioni)
        Try
            ' The German culture writes dates with dots. The original culture is restored in
            ' Finally so the rest of the thread is not affected even if the query throws.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            elenco = mng.elenco_record(New Date(2026, 1, 1), New Date(2026, 12, 31), New tabellagestionemanutenzioni)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
        ' A Nothing result fails the test and shows any messages the query raised.
        Assert.True(elenco IsNot Nothing, String.Join(" | ", messaggi()))
        Assert.Equal("SN-123", elenco.Single().seriale)
    End Sub

    <Fact>
    Public Sub la_email_col_documento_allegato_arriva_intera_a_ogni_destinatario()
        ' Starts the local servers in the instance folder. Mail they receive is written as files
        ' under "posta" there.
        servers.Server_stand_in.Avvia(dati)
        Dim mng As New manager_tabella_email(cs)
        Assert.True(mng.inserimento_record(New tabella_email With {.id_email = 1, .mittente = "frantoio@example.it", .password = "pw", .porta = CStr(servers.Server_stand_in.porta_smtp),
                                                                   .hostsmtp = "127.0.0.1", .ssl = False, .credenziali = False}))
        ' The file the preview-style constructor expects to find, so that it can attach it.
        Directory.CreateDirectory("C:\dratezo_basedati")
        File.WriteAllText("C:\dratezo_basedati\documento.pdf", "%PDF-1.4 fattura 7")

        ' As the document preview opens it: the generated PDF comes attached.
        Dim invio As New view_invio_email(True)
        invio.Show()
        Assert.Equal("documento.pdf;", invio.txtallegato.Text)
        ' Setting SelectedIndex from code does not raise SelectionChangeCommitted, so the handler
        ' that loads the chosen sender is called by hand.
        invio.cmbmittente.SelectedIndex = 1
        esegui(invio, "cmbmittente_SelectionChangeCommitted", invio.cmbmittente, EventArgs.Empty)
        ' Two recipients separated by semicolons, with a trailing one.
        invio.txtdestinario.Text = "cliente@example.it;commercialista@example.it;"
        invio.txtoggetto.Text = "Fattura 7"
        invio.txtcorpo.Text = "In allegato la fattura."
        esegui(invio, "btnsalva_Click", invio.btnsalva, EventArgs.Empty)

        ' The recipient box is cleared after the send.
        Assert.Equal("", invio.txtdestinario.Text)
        Dim posta = Directory.GetFiles(Path.Combine(dati, "posta")).Select(Function(f) File.ReadAllText(f)).ToList()
        ' One message per recipient, each with the whole attachment.
        Assert.Equal(2, posta.Count)
        Assert.Contains(posta, Function(m) m.Contains("To: cliente@example.it"))
        Assert.Contains(posta, Function(m) m.Contains("To: commercialista@example.it"))
        Assert.All(posta, Sub(m) Assert.Contains("Subject: Fattura 7", m))
        ' The Base64 of the whole file content must appear in each message, which proves the
        ' attachment arrived complete.
        Assert.All(posta, Sub(m) Assert.Contains(Convert.ToBase64String(Text.Encoding.ASCII.GetBytes("%PDF-1.4 fattura 7")), m))
        invio.Dispose()
        File.Delete("C:\dratezo_basedati\documento.pdf")
        Assert.Collection(messaggi(), Sub(m) Assert.Contains("Inserimento avvenuto con successo", m))
    End Sub

    <Fact>
    Public Sub l_account_creato_dall_amministratore_accede_al_sistema()
        Dim conti As New manager_tabella_account(cs)
        ' conta_account returns -1 when the accounts table does not exist yet, so the table is
        ' created first.
        If conti.conta_account() = -1 Then conti.crea_tabella()
        ' The menu handler runs as an administrator account.
        qualera.Module1.info_account = New tabella_account With {.user = "admin", .amministratore = True}
        Dim menu As New view_menu
        ' Queued before the menu handler because the account form opens modally. The action fills
        ' in matching passwords and confirms.
        al_dialogo(Of view_crea_account)(Sub(crea)
                                               crea.txtuser.Text = "oleificio"
                                               crea.txtpassword.Text = "Olio2024"
                                               crea.txtconfpassword.Text = "Olio2024"
                                               esegui(crea, "Button1_Click", crea.Button1, EventArgs.Empty)
                                           End Sub)
        esegui(menu, "CreaAccountToolStripMenuItem_Click", menu, EventArgs.Empty)
        menu.Dispose()

        Dim accesso As New view_accedi_sistema
        Dim trovato As tabella_account = accesso.verifica_account("oleificio", "Olio2024")
        Assert.NotNull(trovato)
        Assert.False(trovato.amministratore)
        ' A wrong password finds nothing.
        Assert.Null(accesso.verifica_account("oleificio", "olio2024x"))
        ' A second account may pick the same password.
        Assert.True(conti.inserimento_record(New tabella_account With {.user = "frantoio", .password = "Olio2024"}))
        Assert.NotNull(accesso.verifica_account("frantoio", "Olio2024"))
        accesso.Dispose()
    End Sub

    <Fact>
    Public Sub il_riepilogo_elenca_le_timbrature_di_tutti_i_dipendenti_nel_periodo()
        ' The two employees are saved in order and receive ids 1 and 2, which the clock-ins below
        ' refer to.
        salva_dipendente("MARIO BIANCHI", "08:00")
        salva_dipendente("ANNA VERDI", "06:00")
        Dim mng As New manager_tabella_timbratura_dipendenti(cs)
        Dim anno As Integer = Date.Today.Year
        For Each t In {New tabella_timbratura_dipendenti With {.fk_dipendente = 1, .data = New Date(anno, 3, 3), .entrata_1 = CDate("07:30"), .uscita_1 = CDate("12:00")},
                       New tabella_timbratura_dipendenti With {.fk_dipendente = 2, .data = New Date(anno, 3, 4), .entrata_1 = CDate("14:00"), .uscita_1 = CDate("20:15")},
                       New tabella_timbratura_dipendenti With {.fk_dipendente = 1, .data = New Date(anno, 4, 1), .entrata_1 = CDate("08:00"), .uscita_1 = CDate("12:00")}}
            ' Each clock-in takes the next id from contatore_record before it is inserted.
            t.id_timbratura = mng.contatore_record()
            t.anno = anno
            Assert.True(mng.inserimento_record(t))
        Next

        Dim riepilogo As New view_lista_turno
        riepilogo.Show()
        ' The filter covers the third month only, so the April clock-in is left out and two rows
        ' remain, in date order.
        riepilogo.txtdal.Value = New Date(anno, 3, 1)
        riepilogo.txtal.Value = New Date(anno, 3, 31)
        esegui(riepilogo, "btnfiltra_Click", riepilogo.btnfiltra, EventArgs.Empty)

        Assert.Equal(2, riepilogo.dtgrid.RowCount)
        ' Columns 2 to 5 hold the name, the first entry and exit, and an empty fourth column,
        ' since no second pair was given.
        Assert.Equal({"MARIO BIANCHI", "07:30", "12:00", ""}, {2, 3, 4, 5}.Select(Function(c) CStr(riepilogo.dtgrid.Rows(0).Cells(c).FormattedValue)).ToArray())
        Assert.Equal({"ANNA VERDI", "14:00", "20:15", ""}, {2, 3, 4, 5}.Select(Function(c) CStr(riepilogo.dtgrid.Rows(1).Cells(c).FormattedValue)).ToArray())
        riepilogo.Dispose()
    End Sub

    <Fact>
    Public Sub l_opportunita_salvata_si_rilegge_alla_riapertura()
        Dim lista As New view_lista_opportunita
        lista.Show()
        ' A new grid row is added, its description and two dates are typed, and it is saved. The
        ' form is then disposed so it can be reread from scratch.
        esegui(lista, "btnnuovo_Click", lista.btnnuovo, EventArgs.Empty)
        lista.dtgrid.Item(2, 0).Value = "Offerta olio nuovo"
        lista.dtgrid.Item(3, 0).Value = New Date(Date.Today.Year, 11, 1)
        lista.dtgrid.Item(4, 0).Value = New Date(Date.Today.Year, 12, 31)
        esegui(lista, "btnsalva_Click", lista.btnsalva, EventArgs.Empty)
        lista.Dispose()

        Dim riaperta As New view_lista_opportunita
        riaperta.Show()
        Assert.Equal(1, riaperta.dtgrid.RowCount)
        ' The saved row receives a positive id and the current year in column 1.
        Assert.True(CInt(riaperta.dtgrid.Item(0, 0).Value) > 0)
        Assert.Equal(Date.Today.Year, CInt(riaperta.dtgrid.Item(1, 0).Value))
        Assert.Equal("Offerta olio nuovo", riaperta.dtgrid.Item(2, 0).Value)
        Assert.Equal(New Date(Date.Today.Year, 11, 1), CDate(riaperta.dtgrid.Item(3, 0).Value))
        Assert.Equal(New Date(Date.Today.Year, 12, 31), CDate(riaperta.dtgrid.Item(4, 0).Value))
        riaperta.Dispose()
    End Sub

    ''' <summary>Opportunity lines: a sale price typed that cannot be read is not saved, and the user is told so.</summary>
    <Fact>
    Public Sub il_prezzo_di_una_riga_dell_opportunita_non_leggibile_non_si_salva_e_lo_dice()
        qualera.Module1.info_account = New tabella_account With {.user = "admin", .amministratore = True}
        Dim righe As New view_dettagli_opportunita(1, Date.Today.Year)
        righe.Show()
        esegui(righe, "btnnuovo_Click", righe.btnnuovo, EventArgs.Empty)
        ' Article 1 at purchase price 10, as the product button fills them; then the sale price typed.
        righe.dtgrid.Item(3, 0).Value = 1
        righe.dtgrid.Item(11, 0).Value = 10.0
        righe.dtgrid.Item(9, 0).Value = "12 euro"
        ' The end-of-edit handler runs as if the user had left the cell.
        esegui(righe, "dtgrid_CellEndEdit", righe.dtgrid, New DataGridViewCellEventArgs(9, 0))
        ' The id column stays 0, so the line was not saved. A message with the expected prefix
        ' must have been shown.
        Assert.Equal(0, CInt(righe.dtgrid.Item(0, 0).Value))
        Assert.Contains(messaggi(), Function(m) m.StartsWith("MellaDex"))
        righe.Dispose()
    End Sub

    <Fact>
    Public Sub il_volantino_cedi_con_un_prezzo_promo_vuoto_si_importa_e_si_salva()
        ' Article code 101 with a net purchase price of 5. The sheet refers to it by this code.
        Assert.True(New manager_tabella_articoli(cs).inserimento_record(New tabella_articoli With {.id_prodotto = 1, .codice = "101", .descrizione = "OLIO EVO", .fk_idiva = 1, .prezzo_acquistonetto = 5}))
        ' The sheet as the Ce.Di. sends it: name in F2, code in column 21, description in 24; the promo price (column 2) left empty.
        Dim foglio = dati & "_volantino.xlsx"
        ' A sheet with the heading in F2 (row 2, column 6) and one product row with code 101. The
        ' promo price cell is left empty.
        Using pacchetto As New OfficeOpenXml.ExcelPackage(New FileInfo(foglio))
            Dim ws = pacchetto.Workbook.Worksheets.Add("Foglio1")
            ws.Cells(2, 6).Value = "Volantino di novembre"
            ws.Cells(2, 21).Value = 101
            ws.Cells(2, 24).Value = "OLIO EVO"
            pacchetto.Save()
        End Using
        Dim frm As New view_carica_opprtumita_cedi
        frm.Show()
        ' The Using block limits MagazzinoTests.rispondi_con_percorso to the import click, which
        ' reads the sheet written above.
        Using MagazzinoTests.rispondi_con_percorso(foglio, False)
            esegui(frm, "ToolStripButton1_Click", frm.ToolStripButton1, EventArgs.Empty)
        End Using
        Assert.Equal(1, frm.dtgrid.RowCount)
        ' With no promo price given, column 5 shows 5, the net purchase price of article 101.
        Assert.Equal(5.0, CDbl(frm.dtgrid.Item(5, 0).Value))
        esegui(frm, "ToolStripButton2_Click", frm.ToolStripButton2, EventArgs.Empty)

        Assert.Empty(messaggi())
        ' Saving closes the import form, and the header takes its name from cell F2.
        Assert.True(frm.IsDisposed)
        Assert.Equal("Volantino di novembre", New manager_tabella_testata_opprtunita(cs).elenco_record().Single().denominazione)
    End Sub

    <Fact>
    Public Sub i_messaggi_al_fornitore_si_rifiutano_in_demo_e_si_aprono_con_la_licenza_in_abbonamento()
        Dim menu As New view_menu
        qualera.Module1.demo_licenza = "SI"
        ' In demo mode the handler refuses with a message and opens nothing.
        esegui(menu, "ScriviMessaggioToolStripMenuItem_Click", menu, EventArgs.Empty)
        Assert.Collection(messaggi(), Sub(m) Assert.Contains("in modalità demo non puoi eseguire questa operazione", m))

        ' What a valid subscription code leaves in the licence globals (set here, in the test only).
        ' Sending and listing against the vendor service are in ServersTests.
        qualera.Module1.demo_licenza = ""
        qualera.Module1.abbonamento_licenza = "SI"
        qualera.Module1.piva_licenza = "01234567890"
        qualera.Module1.scadenza_licenza = "31/12/" & (Date.Today.Year + 1)
        Dim aperta As Form = Nothing
        ' With subscription globals set, the handler opens crea_notifica modally. The action keeps
        ' a reference to it and closes it.
        al_dialogo(Of crea_notifica)(Sub(f)
                                         aperta = f
                                         f.Close()
                                     End Sub)
        esegui(menu, "ScriviMessaggioToolStripMenuItem_Click", menu, EventArgs.Empty)
        menu.Dispose()

        Assert.IsType(Of crea_notifica)(aperta)
        ' The count stays at one, so the second call added no message of its own.
        Assert.Equal(1, messaggi().Count)
    End Sub

    <Fact>
    Public Sub la_situazione_duplicati_indici_mostra_l_indice_ripetuto_nell_anno()
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & percorso_db)
            cn.Open()
            Using cmd = cn.CreateCommand()
                ' Rows are written straight through SQLite with repeated ids. Id 7 appears twice
                ' in the current year, id 8 once, and id 9 twice in the previous year.
                cmd.CommandText = "INSERT INTO magazzino (id_magazzino, anno) VALUES (7, " & Date.Today.Year & "), (7, " & Date.Today.Year & "), (8, " & Date.Today.Year & "), (9, " & (Date.Today.Year - 1) & "), (9, " & (Date.Today.Year - 1) & ")"
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Dim menu As New view_menu
        ' The check covers the year in txtanno, so only id 7 counts as a duplicate. Id 9 belongs
        ' to the other year.
        menu.txtanno.Text = CStr(Date.Today.Year)
        esegui(menu, "SituazioneDuplicatiIndiciToolStripMenuItem_Click", menu, EventArgs.Empty)
        menu.Dispose()

        Dim testi = messaggi()
        ' Six messages are expected. The first names index 7, and each of the other five ends with
        ' "=" and names nothing.
        Assert.Equal(6, testi.Count)
        Assert.EndsWith("Duplicati indice magazzino= 7", testi(0).TrimEnd())
        Assert.All(testi.Skip(1), Sub(m) Assert.EndsWith("=", m.TrimEnd()))
    End Sub

    <Fact>
    Public Sub l_offerta_di_aggiornamento_scarica_ed_estrae_il_pacchetto_dal_server()
        servers.Server_stand_in.Avvia(dati)
        ' The folder from which the local server offers the update package, holding one zip with a
        ' single entry.
        Dim cartella As String = Path.Combine(dati, "aggiornamenti", "app")
        Directory.CreateDirectory(cartella)
        Using pacchetto As New Ionic.Zip.ZipFile()
            pacchetto.AddEntry("installazioni/setup.exe", "MZ setup 4.2.1")
            pacchetto.Save(Path.Combine(cartella, "aggiornamento.zip"))
        End Using

        Dim offerta As New view_aggiornamenti("4.2.1")
        offerta.Show()
        Assert.Equal("E' disponibile la versione 4.2.1", offerta.lblversione.Text)
        ' The steps of "Scarica" before it hands over to the installer and ends the program.
        Assert.True(esegui(offerta, "scarica_aggiornamento"))
        Assert.True(esegui(offerta, "estrai_aggiornamento"))
        offerta.Dispose()

        ' The downloaded zip must match the offered one byte for byte, and its entry must be
        ' extracted under the same relative path.
        Assert.Equal(File.ReadAllBytes(Path.Combine(cartella, "aggiornamento.zip")), File.ReadAllBytes("C:\dratezo_basedati\aggiornamento.zip"))
        Assert.Equal("MZ setup 4.2.1", File.ReadAllText(Path.Combine("C:\dratezo_basedati\aggiornamento", "installazioni", "setup.exe")))
        File.Delete("C:\dratezo_basedati\aggiornamento.zip")
        Directory.Delete("C:\dratezo_basedati\aggiornamento", True)
        Assert.Empty(messaggi())
    End Sub

    <Fact>
    Public Sub il_rilevamento_anomalie_conta_i_movimenti_senza_riga_di_documento_o_di_fondo()
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & percorso_db)
            cn.Open()
            Using cmd = cn.CreateCommand()
                ' Two stock movements of a document line whose document is gone, one of a pending-fruit line.
                cmd.CommandText = "INSERT INTO magazzino (id_magazzino, anno, fk_testata_documento, fk_rigo_documento, fk_articolo, fkimballo, fkfondipendenti) VALUES " &
                                  "(1, 2024, 3, 9, 5, 0, 0), (2, 2024, 3, 10, 0, 4, 0), (3, 2024, 0, 0, 5, 0, 2)"
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Dim log As New view_logsistema
        log.Show()
        ' The counts are read from the labels that the form fills when it opens, with no message
        ' shown.
        Assert.Equal("Anomalie tra Magazzino e Documenti= 1 - Imballi= 1", log.lblanmlmag.Text)
        Assert.Equal("Anomalie tra Magazzino e Fondi pendenti= 1", log.anmlfped.Text)
        Assert.Empty(messaggi())
        log.Dispose()
    End Sub

End Class
