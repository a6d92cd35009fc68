Imports System.Reflection
Imports ixtelio
Imports qualera

''' <summary>
''' Staff, clock-ins, opportunities, maintenance, e-mail, accounts, vendor messages and the Help
''' utilities (jobs J78-J88), run through the program's own forms as the menu opens them, each on
''' its own copy of the template database. The program's message boxes are closed by Dialoghi; a
''' modal form the code opens is handled by al_dialogo as a user would fill it.
''' </summary>
Public Class PersonaleTests
    Implements IDisposable

    Private ReadOnly dati As String = Path.Combine(Path.GetTempPath(), "qualera_personale_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly percorso_db As String
    Private ReadOnly cs As String

    Public Sub New()
        percorso_db = TestDb.NuovaCopia()
        cs = TestDb.Connessione(percorso_db)
        qualera.Module1.stringa_di_connesione = cs
        qualera.My.Settings.path_db = percorso_db
        qualera.My.Settings.anno_esercizio_incorso = Date.Today.Year
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        servers.Server_stand_in.Ferma()
        qualera.Module1.demo_licenza = ""
        qualera.Module1.abbonamento_licenza = ""
        qualera.Module1.piva_licenza = ""
    End Sub

    Private Shared Function messaggi() As List(Of String)
        SyncLock Dialoghi.Messaggi
            Return Dialoghi.Messaggi.ToList()
        End SyncLock
    End Function

    Private Shared Function esegui(oggetto As Object, nome As String, ParamArray argomenti() As Object) As Object
        Return oggetto.GetType().GetMethod(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(oggetto, argomenti)
    End Function

    Private Shared Function campo(oggetto As Object, nome As String) As Object
        Return oggetto.GetType().GetField(nome, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(oggetto)
    End Function

    ''' <summary>
    ''' When the code opens a modal form of type T, the action fills it as a user would (its loop
    ''' runs the timer on the same thread).
    ''' </summary>
    Private Shared Sub al_dialogo(Of T As Form)(azione As Action(Of T))
        Dim orologio As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler orologio.Tick, Sub()
                                      Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                      If f Is Nothing Then Return
                                      orologio.Stop()
                                      orologio.Dispose()
                                      azione(f)
                                  End Sub
        orologio.Start()
    End Sub

    Private Shared Function doppio_clic(riga As Integer) As DataGridViewCellEventArgs
        Return New DataGridViewCellEventArgs(1, riga)
    End Function

    ''' <summary>An employee saved through the staff-record form, as J78 does.</summary>
    Private Sub salva_dipendente(nome As String, ore As String)
        Dim scheda As New view_dettagli_dipendenti
        scheda.Show()
        scheda.txtdenominazione.Text = nome
        scheda.txtore.Text = ore
        scheda.txtdatainiz.Text = "01/01/" & Date.Today.Year
        esegui(scheda, "btnsalva_Click", scheda.btnsalva, EventArgs.Empty)
        scheda.Dispose()
    End Sub

    <Fact>
    Public Sub J78_il_dipendente_salvato_si_ritrova_nell_elenco_e_si_riapre()
        salva_dipendente("MARIO BIANCHI", "08:00")

        Dim scheda As New view_dettagli_dipendenti
        scheda.Show()
        al_dialogo(Of view_lista_dipendenti)(Sub(elenco)
                                                  Assert.Equal(1, elenco.dtgrid.RowCount)
                                                  Assert.Equal("MARIO BIANCHI", elenco.dtgrid.Item(1, 0).Value)
                                                  elenco.dtgrid.CurrentCell = elenco.dtgrid.Item(1, 0)
                                                  esegui(elenco, "dtgrid_CellDoubleClick", elenco.dtgrid, doppio_clic(0))
                                              End Sub)
        esegui(scheda, "btncerca_Click", scheda.btncerca, EventArgs.Empty)
        Assert.Equal("MARIO BIANCHI", scheda.txtdenominazione.Text)
        Assert.Equal("08:00", scheda.txtore.Text)
        Assert.Collection(messaggi(), Sub(m) Assert.Contains("Inserimento avvenuto con successo", m))
        scheda.Dispose()
    End Sub

    <Fact>
    Public Sub J79_le_timbrature_inserite_dal_giorno_si_elencano_e_si_sommano()
        salva_dipendente("MARIO BIANCHI", "08:00")
        Dim lista As New view_lista_timbrature
        lista.Show()
        lista.DateTimePicker1.Value = New Date(Date.Today.Year, 3, 1)
        al_dialogo(Of view_lista_dipendenti)(Sub(elenco)
                                                  elenco.dtgrid.CurrentCell = elenco.dtgrid.Item(1, 0)
                                                  esegui(elenco, "dtgrid_CellDoubleClick", elenco.dtgrid, doppio_clic(0))
                                              End Sub)
        esegui(lista, "Button1_Click", lista.Button1, EventArgs.Empty)
        Assert.Equal("MARIO BIANCHI", lista.txtsoggetto.Text)
        Assert.Equal(31, lista.dtgrid.RowCount)

        ' 3 March: 08:00-12:00 and 13:00-17:30 (half an hour over); 4 March: 08:00-12:00 only.
        Dim giorni = {({"08:00", "12:00", "13:00", "17:30"}), ({"08:00", "12:00", "", ""})}
        For g As Integer = 0 To 1
            Dim orari = giorni(g)
            al_dialogo(Of view_dettagli_timbrature)(Sub(giorno)
                                                         Assert.Equal("08:00", giorno.txtore.Text)
                                                         giorno.txte1.Text = orari(0)
                                                         giorno.txtu1.Text = orari(1)
                                                         giorno.txte2.Text = orari(2)
                                                         giorno.txtu2.Text = orari(3)
                                                         esegui(giorno, "btnsalva_Click", giorno.btnsalva, EventArgs.Empty)
                                                     End Sub)
            esegui(lista, "dtgrid_CellDoubleClick", lista.dtgrid, doppio_clic(2 + g))
        Next
        esegui(lista, "Button2_Click", lista.Button2, EventArgs.Empty)

        Assert.Equal({"08:00", "12:00", "13:00", "17:30", "08:00", "00:30", "00:00"},
                     {2, 3, 4, 5, 10, 11, 12}.Select(Function(c) CStr(lista.dtgrid.Item(c, 2).Value)).ToArray())
        Assert.Equal("04:00", lista.dtgrid.Item(12, 3).Value)
        Assert.Equal("12:00", lista.txttotord.Text)
        Assert.Equal("00:30", lista.txttotstrord.Text)
        Assert.Equal("04:00", lista.txttotass.Text)
        Assert.Collection(messaggi(), Sub(m) Assert.Contains("Inserimento avvenuto con successo", m))
        lista.Dispose()
    End Sub

End Class
