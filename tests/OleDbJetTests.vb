' Jet SQL the program sends, run on the Jet/OleDb stand-in (stubs/OleDb, SQLite underneath) over a
' fresh copy of the template database: through ixtelio's managers where a manager runs the
' statement without a message box, otherwise with the statement copied from the code.
Imports System.Data.OleDb
Imports System.Globalization
Imports Xunit

''' <summary>
''' xUnit builds a new instance for each test, so the constructor gives every test its own database
''' copy.
''' </summary>
Public Class OleDbJetTests

    Private ReadOnly cs As String

    Public Sub New()
        ' The culture is set before any parameter is built, because the string values below are
        ' written the Italian way: a comma decimal such as "100,5" and day-first dates.
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("it-IT")
        cs = TestDb.Connessione(TestDb.NuovaCopia())
    End Sub

    ''' <summary>Runs sql; p holds name, OleDbType, value (as String, like aggiungi_parametro) triples.</summary>
    Private Function Esegui(sql As String, ParamArray p() As Object) As Integer
        Using cn As New OleDbConnection(cs)
            cn.Open()
            Dim cmd As New OleDbCommand(sql, cn)
            ' p is read in triples of name, type and value, so its length must be a multiple of
            ' three. Twelve values, for example, give four parameters.
            For i = 0 To p.Length - 1 Step 3
                Dim par As OleDbParameter = cmd.CreateParameter()
                par.ParameterName = p(i)
                par.OleDbType = p(i + 1)
                par.Value = CStr(p(i + 2))
                cmd.Parameters.Add(par)
            Next
            ' Returns the number of rows the statement affected.
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Private Function Scalare(sql As String) As Object
        Using cn As New OleDbConnection(cs)
            cn.Open()
            ' Returns the first column of the first row, or Nothing when the query returns no
            ' rows.
            Return New OleDbCommand(sql, cn).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub Intervallo_di_date_con_letterali_jet()
        ' Five rows are inserted, but only ids 2 and 3 have fk_nomeclatore -8 and a date inside
        ' the range asked for below. Id 1 lies just before the start, id 5 lies after the end, and
        ' id 4 has fk -4. The expected sum is therefore 100.5 + 50 = 150.5.
        Dim ins = "INSERT INTO magazzino (id_magazzino,data_operazione,scarico,fk_nomeclatore) VALUES (@id,@data_operazione,@scarico,@fk)"
        Esegui(ins, "@id", OleDbType.Integer, "1", "@data_operazione", OleDbType.Date, "28/02/2021 23:59:00", "@scarico", OleDbType.Double, "1000", "@fk", OleDbType.Integer, "-8")
        Esegui(ins, "@id", OleDbType.Integer, "2", "@data_operazione", OleDbType.Date, "02/03/2021 08:00:00", "@scarico", OleDbType.Double, "100,5", "@fk", OleDbType.Integer, "-8")
        Esegui(ins, "@id", OleDbType.Integer, "3", "@data_operazione", OleDbType.Date, "31/03/2021 18:30:00", "@scarico", OleDbType.Double, "50", "@fk", OleDbType.Integer, "-8")
        Esegui(ins, "@id", OleDbType.Integer, "4", "@data_operazione", OleDbType.Date, "15/03/2021", "@scarico", OleDbType.Double, "7", "@fk", OleDbType.Integer, "-4")
        Esegui(ins, "@id", OleDbType.Integer, "5", "@data_operazione", OleDbType.Date, "01/04/2021", "@scarico", OleDbType.Double, "3", "@fk", OleDbType.Integer, "-8")

        Dim m As New ixtelio.manager_tabella_linea_lavorazione(cs)
        Assert.Equal(150.5, m.qtamolita_molita_per_giorno(New Date(2021, 3, 1), New Date(2021, 3, 31, 23, 59, 0)))
    End Sub

    <Fact>
    Public Sub Contatore_con_top_1()
        ' Three rows share the year 2021 with nop values 5, 41 and 7. The 2020 row has the highest
        ' nop of all and must not count.
        Esegui("INSERT INTO magazzino (id_magazzino,anno,nop) VALUES (1,2021,5)")
        Esegui("INSERT INTO magazzino (id_magazzino,anno,nop) VALUES (2,2021,41)")
        Esegui("INSERT INTO magazzino (id_magazzino,anno,nop) VALUES (3,2021,7)")
        Esegui("INSERT INTO magazzino (id_magazzino,anno,nop) VALUES (4,2020,99)")

        Dim m As New ixtelio.manager_tabella_movimenti_magazzino(cs)
        ' The counter is the highest nop of the year plus one, so 41 + 1 = 42 for 2021. A year
        ' with no rows starts at 1.
        Assert.Equal(42, m.contatore_numero_operazione(2021))
        Assert.Equal(1, m.contatore_numero_operazione(2019))
    End Sub

    <Fact>
    Public Sub Inserimento_con_nome_nudo_preso_per_parametro()
        ' ixtelio/manager_tabella_banca.vb: "bic" in VALUES is not a column Jet can see, so it is a parameter.
        Esegui("INSERT INTO banca (id_banca,descrizione_banca,iban,bic)" & " VALUES (@id_banca,@descrizione_banca,@iban,bic)",
               "@id_banca", OleDbType.Integer, "3", "@descrizione_banca", OleDbType.VarChar, "Banca di Bari",
               "@iban", OleDbType.VarChar, "IT60X0542811101000000123456", "@bic", OleDbType.VarChar, "BPBAIT3B")
        ' The value bound to "@bic" is what lands in the column, even though VALUES names it
        ' without the @.
        Assert.Equal("BPBAIT3B", Scalare("SELECT bic FROM banca WHERE id_banca=3"))
    End Sub

    <Fact>
    Public Sub Transazione_annullata_lascia_i_dati()
        ' qualera/sincronizzaanagrafica.vb: the copy from another file fails, the DELETE is rolled back.
        Esegui("INSERT INTO anagrafica (id_anagrafica,denominazione) VALUES (1,'Rossi')")
        Esegui("INSERT INTO anagrafica (id_anagrafica,denominazione) VALUES (2,'Bianchi')")
        ' The DELETE and the failing INSERT run on one transaction, so the rollback must undo the
        ' DELETE that already succeeded.
        Using conn As New OleDbConnection(cs)
            conn.Open()
            Dim tx As OleDbTransaction = conn.BeginTransaction()
            Dim cmd4 As New OleDbCommand("DELETE FROM anagrafica", conn)
            cmd4.Transaction = tx
            Assert.Equal(2, cmd4.ExecuteNonQuery())
            ' The external database is a temporary name with an extra suffix, so the file does not
            ' exist and the INSERT throws.
            Dim cmd As New OleDbCommand("INSERT INTO anagrafica Select * From anagrafica IN '' [;DATABASE=" & IO.Path.GetTempFileName() & ".manca;PWD=YOUR_DB_PASSWORD];", conn)
            cmd.Transaction = tx
            Assert.ThrowsAny(Of Exception)(Function() cmd.ExecuteNonQuery())
            tx.Rollback()
        End Using
        ' Both rows are back after the rollback.
        Assert.Equal(2, Scalare("SELECT COUNT(*) FROM anagrafica"))
    End Sub

    <Fact>
    Public Sub Alter_che_aggiunge_una_colonna_esistente_fallisce()
        ' qualera/view_menu.aggiornamenti_281118_131218.vb: the upgrade steps rely on this error; Jet adds none of the columns.
        Assert.ThrowsAny(Of Exception)(Function() Esegui("ALTER TABLE righe_documenti ADD COLUMN rigoddt INTEGER,testataddt INTEGER,annoddt INTEGER"))
        ' A statement mixing a new column with an existing one must fail as a whole. The next line
        ' checks that nuova1 was not added.
        Assert.ThrowsAny(Of Exception)(Function() Esegui("ALTER TABLE righe_documenti ADD COLUMN nuova1 INTEGER,annoddt INTEGER"))
        Assert.ThrowsAny(Of Exception)(Function() Scalare("SELECT nuova1 FROM righe_documenti"))
        ' With every column new the same statement succeeds. COUNT skips nulls, so 0 means no
        ' existing row received a value in nuova2.
        Esegui("ALTER TABLE righe_documenti ADD COLUMN nuova1 INTEGER,nuova2 YESNO")
        Assert.Equal(0, Scalare("SELECT COUNT(nuova2) FROM righe_documenti"))
    End Sub

    <Fact>
    Public Sub Accesso_senza_distinzione_di_maiuscole()
        Dim m As New ixtelio.manager_tabella_account(cs)
        Assert.True(m.crea_tabella())
        ' User and password are given in a different letter case from the stored account, which
        ' still has to be found, with its user read back as "admin".
        Dim trovato = m.dettagli_record_per_user_paswword(New ixtelio.tabella_account With {.user = "ADMIN", .password = "Admin"})
        Assert.NotNull(trovato)
        Assert.Equal("admin", trovato.user)
        Assert.False(trovato.amministratore)
    End Sub

End Class
