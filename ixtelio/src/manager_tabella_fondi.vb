' Manages the "fondi" table of plots through OleDb: creating it, inserting, updating, deleting,
' listing the plots of one registry entry, and loading one plot with the quota still available for
' each linked article. Every public method opens its own connection from the connection string
' given to the constructor and closes it before returning. Writes run inside a transaction that is
' committed on success and rolled back on failure. Failures are shown in a message box and turned
' into a False or Nothing result. contatore_record yields the next plot id, and inserimento_record
' rejects the -1 that it returns on failure.
Imports System.Data.OleDb
''' <summary>
''' Validation and error messages go through MsgBox, so every method except the constructor and
''' giacenza_fondo may block on a dialog.
''' </summary>
Public Class manager_tabella_fondi

    ''' <summary>
    ''' Shared by all methods and overwritten by each, including giacenza_fondo while elenco_record
    ''' is still reading. Its value only matters just before the command built from it runs.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Set once by the constructor and used to open a fresh connection in every public method.
    ''' </summary>
    Dim stringa_di_connesione As String
    ''' <summary>
    ''' Returns True when a required field is missing, which callers treat as "stop". Only the first
    ''' missing field found is reported.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_fondi) As Boolean
        Dim errore As Boolean = False
        ' The id is checked first, so a record with id 0 and an empty description shows only the
        ' id message.
        If obj.id_terreno = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            Return True
        End If

        ' In VB a Nothing string compares equal to "", so a description never assigned is rejected
        ' as well.
        If obj.descrizione_fondo = "" Then
            MsgBox("Campo descrizione fondo obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            Return True
        End If

        Return errore
    End Function
    ''' <summary>
    ''' The connection string is only stored here; nothing connects until a method is called.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Returns True only when the CREATE TABLE statement runs. Any exception is swallowed and
    ''' reported as False without a message.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim ritorno As Boolean = False
        Dim connessione As New OleDb.OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        ' Open sits outside the Try, so a failure to connect reaches the caller as an exception
        ' rather than as False.
        connessione.Open()

        Try
            ' Creates only the key, the registry link, the description and the parcel columns. The
            ' quota and article columns written by the other methods are not part of this
            ' statement.
            query = "CREATE TABLE fondi (id_terreno INTEGER PRIMARY KEY,fk_anagrafica INTEGER,descrizione_fondo VARCHAR(250),particella VARCHAR(50))"
            Dim comando_creazione As New OleDb.OleDbCommand(query, connessione)
            comando_creazione.ExecuteNonQuery()
            comando_creazione = Nothing

            connessione.Close()
            connessione = Nothing

            Return True
        Catch ex As Exception
            ritorno = False
            connessione.Close()
            connessione = Nothing
        End Try

        Return ritorno
    End Function

    ''' <summary>
    ''' Returns True only after the row is committed. Validation failures, the -1 id, a duplicate id
    ''' or a database error all return False after showing a message.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_fondi) As Boolean

        Dim ritorno As Boolean = False
        ' campi_obbligatori has already shown its own message, so nothing more is displayed here.
        If campi_obbligatori(obj) Then
            Return False
        End If
        ' contatore_record returns -1 when it cannot read or advance the counter, so a plot given
        ' that id is refused before any connection is opened.
        If obj.id_terreno = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            Return False
        End If

        Dim transazione As OleDbTransaction = Nothing
        Dim cnnn As OleDbConnection
        cnnn = New OleDbConnection
        cnnn.ConnectionString = stringa_di_connesione
        cnnn.Open()

        Try
            ' The duplicate check and the insert share this transaction, so both see the same
            ' state of the table.
            transazione = cnnn.BeginTransaction

            Dim cmd As New OleDbCommand
            cmd.Connection = cnnn
            query = "INSERT INTO fondi (id_terreno,fk_anagrafica,descrizione_fondo,particella,plafonacqua,plafondop,plafonbio,totplafonacqua,totplafondop,totplafonbio,fkacqua1,fkdop1,fkbio1) VALUES (@id_terreno,@fk_anagrafica,@descrizione_fondo,@particella,@plafonacqua,@plafondop,@plafonbio,@totplafonacqua,@totplafondop,@totplafonbio,@fkacqua1,@fkdop1,@fkbio1)"

            ' A False result from verifica_id is treated as "id already present". The method then
            ' returns before any parameter is added.
            If verifica_id("fondi", "id_terreno", "", obj.id_terreno, 0, cnnn, transazione) = False Then
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                transazione = Nothing
                cnnn.Close()
                cnnn = Nothing
                Return False
            End If

            ' OleDb binds parameters by position, not by name, so these calls follow the order of
            ' the placeholders in the INSERT column list exactly.
            aggiungi_parametro(cmd, "@id_terreno", OleDb.OleDbType.Integer, obj.id_terreno)
            aggiungi_parametro(cmd, "@fk_anagrafica", OleDb.OleDbType.Integer, obj.fkanagrafica)
            ' Appending "" turns a Nothing string into an empty string, so the text columns always
            ' receive a value.
            aggiungi_parametro(cmd, "@descrizione_fondo", OleDb.OleDbType.VarChar, obj.descrizione_fondo & "")
            aggiungi_parametro(cmd, "@particella", OleDb.OleDbType.VarChar, obj.particella & "")
            aggiungi_parametro(cmd, "@plafonacqua", OleDb.OleDbType.Double, obj.plafon_acqua)
            aggiungi_parametro(cmd, "@plafondop", OleDb.OleDbType.Double, obj.plafon_dop)
            aggiungi_parametro(cmd, "@plafonbio", OleDb.OleDbType.Double, obj.plafon_bio)

            aggiungi_parametro(cmd, "@totplafonacqua", OleDb.OleDbType.Double, obj.totale_plafonacqua)
            aggiungi_parametro(cmd, "@totplafondop", OleDb.OleDbType.Double, obj.totale_plafondop)
            aggiungi_parametro(cmd, "@totplafonbio", OleDb.OleDbType.Double, obj.totale_plafonbio)
            aggiungi_parametro(cmd, "@fkacqua1", OleDb.OleDbType.Integer, obj.fkacqua)
            aggiungi_parametro(cmd, "@fkdop1", OleDb.OleDbType.Integer, obj.fkdop)
            aggiungi_parametro(cmd, "@fkbio1", OleDb.OleDbType.Integer, obj.fkbio)
            cmd.CommandText = query
            ' The command must be enlisted in the open transaction; a command on a connection with
            ' a pending transaction cannot run without it.
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            ' The commit happens before the objects are disposed, so a failure while disposing
            ' cannot undo the insert.
            transazione.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            cnnn.Close()
            cnnn.Dispose()
            cnnn = Nothing
            Return True
        Catch ex As Exception
            ' Rolls back whatever the insert did before the connection is closed, then reports the
            ' exception text.
            transazione.Rollback()
            cnnn.Close()
            cnnn.Dispose()
            cnnn = Nothing
            ritorno = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
        End Try

        Return ritorno
    End Function

    ''' <summary>
    ''' Changes every column except the key, matching the row by id_terreno. An id that matches no
    ''' row still commits and returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_fondi) As Boolean
        Dim ritorno As Boolean = False
        If campi_obbligatori(obj) Then
            Return False
        End If
        Dim transazione As OleDbTransaction = Nothing
        Dim cnnn As OleDbConnection
        cnnn = New OleDbConnection
        cnnn.ConnectionString = stringa_di_connesione
        cnnn.Open()

        Try
            transazione = cnnn.BeginTransaction

            Dim cmd As New OleDbCommand
            cmd.Connection = cnnn
            ' The key placeholder comes last in this statement, so its parameter is added last
            ' below.
            query = "UPDATE fondi SET descrizione_fondo=@descrizione_fondo,particella=@particella,plafonacqua=@plafonacqua,plafondop=@plafondop,plafonbio=@plafonbio,totplafonacqua=@totplafonacqua,totplafondop=@totplafondop,totplafonbio=@totplafonbio,fkacqua1=@fkacqua1,fkdop1=@fkdop1,fkbio1=@fkbio1 WHERE id_terreno=@id_terreno"

            aggiungi_parametro(cmd, "@descrizione_fondo", OleDb.OleDbType.VarChar, obj.descrizione_fondo & "")
            aggiungi_parametro(cmd, "@particella", OleDb.OleDbType.VarChar, obj.particella & "")
            aggiungi_parametro(cmd, "@plafonacqua", OleDb.OleDbType.Double, obj.plafon_acqua)
            aggiungi_parametro(cmd, "@plafondop", OleDb.OleDbType.Double, obj.plafon_dop)
            aggiungi_parametro(cmd, "@plafonbio", OleDb.OleDbType.Double, obj.plafon_bio)
            aggiungi_parametro(cmd, "@totplafonacqua", OleDb.OleDbType.Double, obj.totale_plafonacqua)
            aggiungi_parametro(cmd, "@totplafondop", OleDb.OleDbType.Double, obj.totale_plafondop)
            aggiungi_parametro(cmd, "@totplafonbio", OleDb.OleDbType.Double, obj.totale_plafonbio)

            aggiungi_parametro(cmd, "@fkacqua1", OleDb.OleDbType.Integer, obj.fkacqua)
            aggiungi_parametro(cmd, "@fkdop1", OleDb.OleDbType.Integer, obj.fkdop)
            aggiungi_parametro(cmd, "@fkbio1", OleDb.OleDbType.Integer, obj.fkbio)
            ' Added after the eleven SET parameters to match the positional binding of the WHERE
            ' placeholder.
            aggiungi_parametro(cmd, "@id_terreno", OleDb.OleDbType.Integer, obj.id_terreno)

            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            transazione.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            cnnn.Close()
            cnnn.Dispose()
            cnnn = Nothing
            ' ritorno is set and the confirmation runs only after commit and cleanup have both
            ' succeeded.
            ritorno = True
            messaggi.conferma_aggiornamento()
        Catch ex As Exception
            transazione.Rollback()
            cnnn.Close()
            cnnn.Dispose()
            cnnn = Nothing
            ritorno = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
        End Try

        Return ritorno
    End Function

    ''' <summary>
    ''' Asks for confirmation, refuses when warehouse movements still reference the plot, and
    ''' otherwise deletes it. The count and the delete run in one transaction.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_fondi) As Boolean
        Dim ritorno As Boolean = False
        Dim risposta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' Only an explicit No cancels; a Yes answer carries on to the delete.
        If risposta = vbNo Then
            Return False
        End If

        Dim transazione As OleDbTransaction = Nothing
        Dim cnnn As OleDbConnection
        cnnn = New OleDbConnection
        cnnn.ConnectionString = stringa_di_connesione
        cnnn.Open()

        Try
            transazione = cnnn.BeginTransaction

            Dim cmd_controllo As New OleDbCommand
            cmd_controllo.Connection = cnnn
            ' Counts magazzino rows whose fkfd points to this plot, so a plot with any warehouse
            ' movement is protected from deletion.
            query = "SELECT COUNT(fkfd) FROM magazzino  WHERE fkfd=" & obj.id_terreno
            cmd_controllo.CommandText = query
            cmd_controllo.Transaction = transazione
            Dim numerorecord As Integer = cmd_controllo.ExecuteScalar
            ' Example: two movements give numerorecord 2, so the transaction is rolled back and
            ' False is returned without deleting.
            If numerorecord > 0 Then
                ritorno = False
                MsgBox("Attenzione non possibile eliminare il record selezionato perchè sono presenti dei movimenti in magazzino", MsgBoxStyle.Exclamation, "Errore")
                transazione.Rollback()
                cmd_controllo = Nothing
                cnnn.Close()
                cnnn.Dispose()
                cnnn = Nothing
                Return ritorno
            End If

            Dim cmd As New OleDbCommand
            cmd.Connection = cnnn
            query = "DELETE FROM fondi  WHERE id_terreno=@id_terreno"

            aggiungi_parametro(cmd, "@id_terreno", OleDb.OleDbType.Integer, obj.id_terreno)

            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            ' The commit covers both the count and the delete, so they take effect together.
            transazione.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            cnnn.Close()
            cnnn.Dispose()
            cnnn = Nothing
            ritorno = True
        Catch ex As Exception
            transazione.Rollback()
            cnnn.Close()
            cnnn.Dispose()
            cnnn = Nothing
            ritorno = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
        End Try

        Return ritorno
    End Function


    ''' <summary>
    ''' Returns every plot of obj.fkanagrafica with the quota still available per linked article.
    ''' When there are no rows or an error occurs it returns Nothing rather than an empty list, so
    ''' callers must test for Nothing.
    ''' </summary>
    Public Function elenco_record(ByVal obj As tabella_fondi) As List(Of tabella_fondi)
        ' Stays Nothing unless the reader has rows; the list is created only then.
        Dim listaritorno As List(Of tabella_fondi) = Nothing

        Dim cnn As OleDbConnection
        cnn = New OleDbConnection
        cnn.ConnectionString = stringa_di_connesione
        cnn.Open()

        Try
            ' LEFT JOINs keep plots whose article or cultivar links are empty. The nested
            ' parentheses are the join syntax that Access SQL requires when chaining joins.
            ' fk_anagrafica is qualified with fondi and aliased to fkanga1 to pick the plot's own
            ' column.
            query = "SELECT id_terreno,fondi.fk_anagrafica AS fkanga1,descrizione_fondo,particella,plafonacqua,plafondop,plafonbio,totplafonacqua,totplafondop,totplafonbio,fkacqua1,fkdop1,fkbio1,a1.descrizione AS acqua,a2.descrizione AS dop,a3.descrizione AS bio,af1.descrizione_cultivar AS dscul1,af2.descrizione_cultivar AS dscul2,af3.descrizione_cultivar AS dscul3 FROM (((((fondi  LEFT JOIN articoli AS a1 ON a1.id_prodotto=fondi.fkacqua1) LEFT JOIN articoli AS a2 ON a2.id_prodotto=fondi.fkdop1) LEFT JOIN articoli AS a3 ON a3.id_prodotto=fondi.fkbio1) LEFT JOIN cultivar AS af1 ON af1.id_cultivar=A1.fkcultivar) LEFT JOIN cultivar AS af2 ON af2.id_cultivar=A2.fkcultivar) LEFT JOIN cultivar AS af3 ON af3.id_cultivar=A3.fkcultivar WHERE fondi.fk_anagrafica=" & obj.fkanagrafica

            Dim cmd As New OleDbCommand
            cmd.Connection = cnn
            cmd.CommandText = query
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            If dr.HasRows Then
                listaritorno = New List(Of tabella_fondi)
                While dr.Read
                    Dim oggetto_temp As New tabella_fondi
                    With oggetto_temp
                        .id_terreno = dr.Item("id_terreno")
                        .fkanagrafica = dr.Item("fkanga1")
                        .descrizione_fondo = dr.Item("descrizione_fondo").ToString
                        .particella = dr.Item("particella").ToString

                        ' IsNumeric is False for a NULL column value, so a missing quota becomes 0
                        ' instead of failing the conversion.
                        If IsNumeric(dr.Item("plafonacqua")) Then
                            .plafon_acqua = dr.Item("plafonacqua")
                        Else
                            .plafon_acqua = 0
                        End If
                        If IsNumeric(dr.Item("plafondop")) Then
                            .plafon_dop = dr.Item("plafondop")
                        Else
                            .plafon_dop = 0
                        End If
                        If IsNumeric(dr.Item("plafonbio")) Then
                            .plafon_bio = dr.Item("plafonbio")
                        Else
                            .plafon_bio = 0
                        End If

                        If IsNumeric(dr.Item("totplafonacqua")) Then
                            .totale_plafonacqua = dr.Item("totplafonacqua")
                        Else
                            .totale_plafonacqua = 0
                        End If
                        If IsNumeric(dr.Item("totplafondop")) Then
                            .totale_plafondop = dr.Item("totplafondop")
                        Else

                            .totale_plafondop = 0
                        End If
                        If IsNumeric(dr.Item("totplafonbio")) Then
                            .totale_plafonbio = dr.Item("totplafonbio")
                        Else
                            .totale_plafonbio = 0
                        End If

                        ' A NULL article link gives fkacqua 0 and availability 0, whatever the
                        ' quota is.
                        If IsNumeric(dr.Item("fkacqua1")) Then
                            .fkacqua = dr.Item("fkacqua1")


                            ' giacenza_fondo is queried only for a positive quota. Example: quota
                            ' 100 with 30 unloaded gives disp_acqua 70, while quota 0 stays 0
                            ' without a query.
                            If .plafon_acqua > 0 Then
                                .disp_acqua = .plafon_acqua - giacenza_fondo(.id_terreno, .fkacqua, True, .anno, cnn)
                            Else
                                .disp_acqua = .plafon_acqua
                            End If
                        Else
                            .fkacqua = 0
                            .disp_acqua = 0
                        End If

                        ' The DOP and organic quotas are measured against loads (carico), while
                        ' the water quota is measured against unloads (scarico).
                        If IsNumeric(dr.Item("fkdop1")) Then
                            .fkdop = dr.Item("fkdop1")
                            If .plafon_dop > 0 Then
                                .disp_dop = .plafon_dop - giacenza_fondo(.id_terreno, .fkdop, False, .anno, cnn)
                            Else
                                .disp_dop = .plafon_dop
                            End If
                        Else
                            .fkdop = 0
                            .disp_dop = 0
                        End If

                        If IsNumeric(dr.Item("fkbio1")) Then
                            .fkbio = dr.Item("fkbio1")
                            If .plafon_bio > 0 Then
                                .disp_bio = .plafon_bio - giacenza_fondo(.id_terreno, .fkbio, False, .anno, cnn)
                            Else
                                .disp_bio = .plafon_bio
                            End If

                        Else
                            .fkbio = 0
                            .disp_bio = 0
                        End If

                        ' The cultivar is appended only when present. Example: article "A" with
                        ' cultivar "C" gives "A - C", and with no cultivar just "A".
                        If dr.Item("dscul1").ToString <> "" Then
                            .dsacqua = dr.Item("acqua").ToString & " - " & dr.Item("dscul1").ToString
                        Else
                            .dsacqua = dr.Item("acqua").ToString
                        End If
                        If dr.Item("dscul2").ToString <> "" Then
                            .dsdop = dr.Item("dop").ToString & " - " & dr.Item("dscul2").ToString
                        Else
                            .dsdop = dr.Item("dop").ToString
                        End If
                        If dr.Item("dscul3").ToString <> "" Then
                            .dsbio = dr.Item("bio").ToString & " - " & dr.Item("dscul3").ToString
                        Else
                            .dsbio = dr.Item("bio").ToString
                        End If

                    End With

                    ' Each row gets its own tabella_fondi instance, so list entries do not share
                    ' state.
                    listaritorno.Add(oggetto_temp)
                    oggetto_temp = Nothing
                End While
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cnn.Close()
            cnn.Dispose()
            cnn = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
            listaritorno = Nothing
            cnn.Close()
            cnn.Dispose()
            cnn = Nothing
        End Try


        Return listaritorno
    End Function
    ''' <summary>
    ''' Sums either the unload or the load column of magazzino for one plot and article, optionally
    ''' within one year. It runs on the caller's open connection and does not close it.
    ''' </summary>
    Private Function giacenza_fondo(ByVal idfondo As Integer, ByVal idarticolo As Integer, ByVal scarico As Boolean, ByVal anno As Integer, ByVal cnnn As OleDbConnection) As Double
        Dim giac As Double
        query = ""

        Dim giacenza_ritorno As Double = 0
        Try
            ' scarico picks the column: True sums unloads, False sums loads.
            If scarico Then
                query = "SELECT SUM(scarico) AS GIAC,fkfd FROM magazzino  WHERE fkfd=" & idfondo & " AND fk_articolo=" & idarticolo
            Else
                query = "SELECT SUM(carico) AS GIAC,fkfd FROM magazzino  WHERE fkfd=" & idfondo & " AND fk_articolo=" & idarticolo
            End If
            ' A year of 0 or less adds no year filter, so the sum covers every year.
            If anno > 0 Then
                query = query & " AND anno=" & anno
            End If
            ' Grouping by the filtered fkfd yields at most one row. When no movement matches there
            ' is no row, and giac keeps its default of 0.
            query = query & " GROUP BY fkfd "
            Dim cmd As New OleDbCommand
            cmd.Connection = cnnn
            cmd.CommandText = query
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            ' With at most one group the loop runs once or not at all, leaving the single sum in
            ' giac.
            While dr.Read
                giac = dr.Item("giac")

            End While
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            ' An error skips this assignment, so the method returns 0 after showing the message.
            giacenza_ritorno = giac

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try


        Return giacenza_ritorno
    End Function
    ''' <summary>
    ''' Loads one plot by id with its quotas, availability and linked article descriptions. It
    ''' returns Nothing when no row matches or an error occurs.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_fondi) As tabella_fondi
        Dim oggetto_ritorno As tabella_fondi = Nothing

        Dim cnnn As OleDbConnection
        cnnn = New OleDbConnection
        cnnn.ConnectionString = stringa_di_connesione
        cnnn.Open()

        Try
            ' Unlike elenco_record there are no cultivar joins, so the descriptions below carry
            ' the article name only.
            query = "SELECT id_terreno,fondi.fk_anagrafica AS fkanga1,descrizione_fondo,particella,plafonacqua,plafondop,plafonbio,totplafonacqua,totplafondop,totplafonbio ,fkacqua1,fkdop1,fkbio1,a1.descrizione AS acqua,a2.descrizione AS dop,a3.descrizione AS bio FROM ((fondi  LEFT JOIN articoli AS a1 ON a1.id_prodotto=fondi.fkacqua1) LEFT JOIN articoli AS a2 ON a2.id_prodotto=fondi.fkdop1) LEFT JOIN articoli AS a3 ON a3.id_prodotto=fondi.fkbio1 WHERE id_terreno=@id_terreno"

            Dim cmd As New OleDbCommand
            ' Only one placeholder is used, so adding the parameter before the connection is set
            ' has no effect on binding.
            aggiungi_parametro(cmd, "@id_terreno", OleDb.OleDbType.Integer, obj.id_terreno)
            cmd.Connection = cnnn
            cmd.CommandText = query
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            ' Only the first row is read; since id_terreno is the key, at most one row is
            ' expected.
            If dr.HasRows Then
                dr.Read()
                Dim oggetto_temp As New tabella_fondi
                With oggetto_temp
                    .id_terreno = dr.Item("id_terreno")
                    .fkanagrafica = dr.Item("fkanga1")
                    .descrizione_fondo = dr.Item("descrizione_fondo").ToString
                    .particella = dr.Item("particella").ToString
                    If IsNumeric(dr.Item("plafonacqua")) Then
                        .plafon_acqua = dr.Item("plafonacqua")
                    Else
                        .plafon_acqua = 0
                    End If
                    If IsNumeric(dr.Item("plafondop")) Then
                        .plafon_dop = dr.Item("plafondop")
                    Else
                        .plafon_dop = 0
                    End If
                    If IsNumeric(dr.Item("plafonbio")) Then
                        .plafon_bio = dr.Item("plafonbio")
                    Else
                        .plafon_bio = 0
                    End If

                    If IsNumeric(dr.Item("fkacqua1")) Then
                        .fkacqua = dr.Item("fkacqua1")

                        ' Unlike elenco_record, the used quantity is always queried here and then
                        ' discarded below when the quota is not positive.
                        .disp_acqua = .plafon_acqua - giacenza_fondo(.id_terreno, .fkacqua, True, .anno, cnnn)
                        ' As in elenco_record, a zero or negative quota is reported unchanged and
                        ' only a positive one is lowered by the used quantity. Example: quota 50
                        ' and 50 used gives 0 available.
                        If .plafon_acqua <= 0 Then
                            .disp_acqua = .plafon_acqua
                        End If
                    Else
                        .fkacqua = 0
                        .disp_acqua = 0
                    End If
                    If IsNumeric(dr.Item("fkdop1")) Then
                        .fkdop = dr.Item("fkdop1")
                        ' The DOP quota is compared with loads (False) and follows the same
                        ' positive-only rule as the water quota.
                        .disp_dop = .plafon_dop - giacenza_fondo(.id_terreno, .fkdop, False, .anno, cnnn)
                        If .plafon_dop <= 0 Then
                            .disp_dop = .plafon_dop
                        End If
                    Else
                        .fkdop = 0
                        .disp_dop = 0
                    End If

                    If IsNumeric(dr.Item("fkbio1")) Then
                        .fkbio = dr.Item("fkbio1")
                        ' The organic quota is measured against loads, as in elenco_record.
                        .disp_bio = .plafon_bio - giacenza_fondo(.id_terreno, .fkbio, False, .anno, cnnn)
                        If .plafon_bio <= 0 Then
                            .disp_bio = .plafon_bio
                        End If
                    Else
                        .fkbio = 0
                        .disp_bio = 0
                    End If

                    ' Descriptions are plain article names; a NULL join result becomes an empty
                    ' string through ToString.
                    .dsacqua = dr.Item("acqua").ToString
                    .dsdop = dr.Item("dop").ToString
                    .dsbio = dr.Item("bio").ToString

                End With


                oggetto_ritorno = oggetto_temp
                oggetto_temp = Nothing

            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cnnn.Close()
            cnnn.Dispose()
            cnnn = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
            oggetto_ritorno = Nothing
            cnnn.Close()
            cnnn.Dispose()
            cnnn = Nothing
        End Try


        Return oggetto_ritorno
    End Function

    ''' <summary>
    ''' Reads the counter row with idindice 20 in indici, increments it, writes it back and returns
    ''' the new value. Both steps run in one transaction. Any failure returns -1, which
    ''' inserimento_record rejects.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim risultato As Integer

        Dim transazione As OleDbTransaction = Nothing

        Try
            ' -1 is set first so that a failure at any step leaves the error value in place.
            risultato = -1
            Dim cnnn As New OleDbConnection
            cnnn.ConnectionString = stringa_di_connesione
            cnnn.Open()
            transazione = cnnn.BeginTransaction
            Dim cmd As OleDbCommand = New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=20"
            cmd.Connection = cnnn
            cmd.CommandText = query
            cmd.Transaction = transazione

            Dim dr As OleDbDataReader = cmd.ExecuteReader

            Dim indice As Integer = 0
            ' The result of Read is not checked, so a missing counter row fails on the next line
            ' and goes to the Catch, giving -1.
            dr.Read()
            indice = dr.Item("numeroindice")
            ' Example: a stored numeroindice of 41 becomes 42, which is both written back and
            ' returned.
            indice = indice + 1
            dr.Close()
            dr = Nothing

            Dim cmd2 As OleDbCommand = New OleDbCommand
            ' The new value is written inside the same transaction as the read, so read and write
            ' are committed together.
            query = "UPDATE indici SET numeroindice=" & indice & " WHERE idindice=20"
            cmd2.Connection = cnnn
            cmd2.CommandText = query
            cmd2.Transaction = transazione
            cmd2.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            cmd2.Dispose()
            cmd2 = Nothing

            ' The commit comes only after the UPDATE has succeeded; risultato takes the new value
            ' after cleanup.
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            cnnn.Dispose()
            cnnn.Close()
            cnnn = Nothing

            risultato = indice

        Catch ex As Exception
            transazione.Rollback()
            transazione.Dispose()
            transazione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, titolo_libreria)
            risultato = -1
        End Try

        Return risultato

    End Function

End Class
