' Manages the testata_fondi1 table of an Access SQL database. It creates the table, fills it from
' testata_fondi, and inserts, checks, lists, reads and deletes header rows, each identified by
' idtestata together with anno. It also keeps qta_totale, media and the linked magazzino prices in
' line with the lines in righe_fondi1. Each public method builds its own OleDbConnection from the
' string given to the constructor, runs its SQL and closes the connection. On error a method shows
' a message box and returns a fallback such as False, -1, 10 or Nothing. An id of -1, which both
' counter methods return on failure, is refused by inserimento_record.
Imports System.Data.OleDb

Public Class manager_tabella_testata_fondi
    ''' <summary>
    ''' Shared SQL text buffer. Each method overwrites it before use, so it carries nothing from one
    ''' call to the next. allinea_totale_qta_e_media declares a local query that hides it.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Connection string captured by the constructor. Methods build a fresh OleDbConnection from it
    ''' each time rather than keeping one open.
    ''' </summary>
    Dim stringa_di_connesione As String

    ''' <summary>
    ''' No connection is opened here, so a bad connection string only fails at the first method
    ''' call.
    ''' </summary>
    Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' A True result makes inserimento_record reject the record before any connection is opened.
    ''' The shown body returns False.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_testata_fondi) As Boolean
        'qui i controlli sui campi obbligatori
        Dim test As Boolean = False
        Return test
    End Function
    ''' <summary>
    ''' Deletes all testata_fondi1 rows of the given year inside one transaction. Unlike
    ''' elimina_record, it leaves righe_fondi1, magazzino and lotti untouched. Returns True after
    ''' commit; on error it rolls back, shows the message and returns False.
    ''' </summary>
    Public Function elimina_anno_esercizio(anno_esercizio As Integer) As Boolean
        Dim connessione As OleDbConnection
        Dim test As Boolean = False
        Dim transazione As OleDbTransaction = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        ' The connection is opened before the Try. A failure to open therefore reaches the caller
        ' as an exception instead of the message box, here and in the other methods.
        connessione.Open()
        Try
            transazione = connessione.BeginTransaction
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            query = "DELETE FROM testata_fondi1 "
            query += " WHERE anno=@anno"
            ' OLE DB binds parameters by position, not by name. The order in which parameters are
            ' added must match the order of the placeholders in the SQL text.
            aggiungi_parametro(comando, "@anno", OleDbType.Integer, anno_esercizio)
            comando.CommandText = query
            ' With a transaction pending on the connection, OLE DB refuses to execute a command
            ' unless its Transaction is set to that transaction.
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            test = True
        Catch ex As Exception
            ' Rollback discards the DELETE, so a year is never left partly removed by this method.
            transazione.Rollback()
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            test = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return test
    End Function
    ''' <summary>
    ''' Copies every row of testata_fondi into testata_fondi1 with one INSERT per row and no
    ''' transaction. An error part way leaves the rows already copied in place. testata_fondi1 must
    ''' already exist, as created by crea_tabella_copia. The result is True or False, returned as an
    ''' Object since no return type is declared.
    ''' </summary>
    Public Function crea_copia_tabella()
        Dim connessione As OleDbConnection
        Dim test As Object = False
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            ' All source columns are read so each value can be fetched by name below. The INSERT
            ' column list and the order of the parameter calls must stay in step.
            query = " SELECT * FROM testata_fondi"
            Dim comando As New OleDbCommand(query, connessione)
            Dim datareader As OleDbDataReader = comando.ExecuteReader
            If datareader.HasRows Then
                While datareader.Read
                    ' A new command per row gives each INSERT its own parameter set. Reusing one
                    ' command would keep adding to the same parameter list.
                    query = "INSERT INTO testata_fondi1 (idtestata,data_acquisto,fk_soggetto,fk_prodotto,anno,stima,valore,data_fattura,numero_fattura,fk_tipopagamento,fk_banca,fk_lotto,particella,qta_totale,media,pagato,fatturato,nome_fondo,annota,fkfondo,contatore,fkmag1,fkcul) VALUES (@idtestata,@data_acquisto,@fk_soggetto,@fk_prodotto,@anno,@stima,@valore,@data_fattura,@numero_fattura,@fk_tipopagamento,@fk_banca,@fk_lotto,@particella,@qta_totale,@media,@pagato,@fatturato,@nome_fondo,@annota,@fkfondo,@contatore,@fkmag1,@fkcul)"
                    Dim comando_insert As New OleDbCommand(query, connessione)
                    aggiungi_parametro(comando_insert, "@idtestata", OleDbType.Integer, datareader.Item("idtestata"))
                    ' Values IsDate rejects, DBNull included, are stored as NULL instead of being
                    ' bound as OleDbType.Date.
                    If IsDate(datareader.Item("data_acquisto")) Then
                        aggiungi_parametro(comando_insert, "@data_acquisto", OleDbType.Date, datareader.Item("data_acquisto"))
                    Else
                        comando_insert.Parameters.AddWithValue("@data_acquisto", DBNull.Value)
                    End If
                    aggiungi_parametro(comando_insert, "@fk_soggetto", OleDbType.Integer, datareader.Item("fk_soggetto"))
                    aggiungi_parametro(comando_insert, "@fk_prodotto", OleDbType.Integer, datareader.Item("fk_prodotto"))
                    aggiungi_parametro(comando_insert, "@anno", OleDbType.Integer, datareader.Item("anno"))
                    aggiungi_parametro(comando_insert, "@stima", OleDbType.Double, datareader.Item("stima"))
                    aggiungi_parametro(comando_insert, "@valore", OleDbType.Double, datareader.Item("valore"))
                    If IsDate(datareader.Item("data_fattura")) Then
                        aggiungi_parametro(comando_insert, "@data_fattura", OleDbType.Date, datareader.Item("data_fattura"))
                    Else
                        comando_insert.Parameters.AddWithValue("@data_fattura", DBNull.Value)
                    End If
                    ' Appending "" turns a DBNull into an empty string, so null text columns are
                    ' copied as "" rather than NULL.
                    aggiungi_parametro(comando_insert, "@numero_fattura", OleDbType.VarChar, datareader.Item("numero_fattura") & "")
                    aggiungi_parametro(comando_insert, "@fk_tipopagamento", OleDbType.Integer, datareader.Item("fk_tipopagamento"))
                    aggiungi_parametro(comando_insert, "@fk_banca", OleDbType.Integer, datareader.Item("fk_banca"))
                    aggiungi_parametro(comando_insert, "@fk_lotto", OleDbType.Integer, datareader.Item("fk_lotto"))
                    aggiungi_parametro(comando_insert, "@particella", OleDbType.VarChar, datareader.Item("particella") & "")
                    aggiungi_parametro(comando_insert, "@qta_totale", OleDbType.Double, datareader.Item("qta_totale") & "")
                    aggiungi_parametro(comando_insert, "@media", OleDbType.Double, datareader.Item("media"))
                    aggiungi_parametro(comando_insert, "@pagato", OleDbType.Boolean, datareader.Item("pagato"))
                    aggiungi_parametro(comando_insert, "@fatturato", OleDbType.Boolean, datareader.Item("fatturato"))
                    aggiungi_parametro(comando_insert, "@nome_fondo", OleDbType.VarChar, datareader.Item("nome_fondo") & "")
                    aggiungi_parametro(comando_insert, "@annota", OleDbType.VarChar, datareader.Item("annota") & "")
                    aggiungi_parametro(comando_insert, "@fkfondo", OleDbType.Integer, datareader.Item("fkfondo"))
                    aggiungi_parametro(comando_insert, "@contatore", OleDbType.VarChar, datareader.Item("contatore") & "")
                    ' fkmag1 and fkcul are NULL on the rows stored before the columns were added.
                    If IsDBNull(datareader.Item("fkmag1")) Then
                        comando_insert.Parameters.AddWithValue("@fkmag1", DBNull.Value)
                    Else
                        aggiungi_parametro(comando_insert, "@fkmag1", OleDbType.Integer, datareader.Item("fkmag1"))
                    End If
                    If IsDBNull(datareader.Item("fkcul")) Then
                        comando_insert.Parameters.AddWithValue("@fkcul", DBNull.Value)
                    Else
                        aggiungi_parametro(comando_insert, "@fkcul", OleDbType.Integer, datareader.Item("fkcul"))
                    End If
                    ' Without a transaction, each INSERT takes effect on its own as soon as it
                    ' runs.
                    comando_insert.ExecuteNonQuery()
                    comando_insert = Nothing
                End While
            End If
            datareader.Close()
            datareader = Nothing
            comando = Nothing
            connessione.Close()
            connessione = Nothing
            ' True is reached only when every row has been copied; an empty source table also
            ' gives True.
            test = True
        Catch ex As Exception
            MsgBox(ex.Message)
            test = False
            connessione.Close()
            connessione = Nothing
        End Try
        Return test
    End Function
    ''' <summary>
    ''' Counts the rows of testata_fondi1 with COUNT(*). An empty table gives 0. Any error shows a
    ''' message and returns 10 instead of a count.
    ''' </summary>
    Public Function conta_documenti() As Integer
        Dim connessione As OleDbConnection
        Dim voce_contatore As Integer = 0
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            query = "SELECT COUNT(*) FROM testata_fondi1"
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            voce_contatore = CInt(comando.ExecuteScalar)
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            ' The value 10 is what callers receive after a failure.
            voce_contatore = 10
        End Try
        Return voce_contatore
    End Function
    ''' <summary>
    ''' Creates the source table testata_fondi with the same columns as testata_fondi1, but with
    ''' fkcul, fkmag1 and contatore in a different order. The INSERT statements name their columns,
    ''' so the order does not affect them. Any error, for example when the table already exists,
    ''' returns False without a message.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim connessione As OleDbConnection
        Dim test As Boolean = False
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            ' Column types use Access SQL: YESNO for the Boolean flags and MEMO for annota.
            query = "CREATE TABLE testata_fondi (idtestata INTEGER,data_acquisto DATE,fk_soggetto INTEGER,fk_prodotto INTEGER,anno INTEGER,stima DOUBLE,valore DOUBLE,data_fattura DATE,numero_fattura VARCHAR(50),fk_tipopagamento INTEGER,fk_banca INTEGER,fk_lotto INTEGER,particella VARCHAR(50),qta_totale DOUBLE,media DOUBLE,pagato YESNO,fatturato YESNO,nome_fondo VARCHAR(250),annota MEMO,fkfondo INTEGER,fkcul INTEGER,fkmag1 INTEGER,contatore VARCHAR(50))"
            Dim comando As New OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
            test = True
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
            test = False
        End Try
        Return test
    End Function
    ''' <summary>
    ''' Creates testata_fondi1, the table every other method works on. It has the columns of
    ''' testata_fondi (contatore, fkmag1 and fkcul included), and its column list must match the
    ''' INSERT statements in this class.
    ''' </summary>
    Public Function crea_tabella_copia() As Boolean
        Dim connessione As OleDbConnection
        Dim test As Boolean = False
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            query = "CREATE TABLE testata_fondi1 (idtestata INTEGER,data_acquisto DATE,fk_soggetto INTEGER,fk_prodotto INTEGER,anno INTEGER,stima DOUBLE,valore DOUBLE,data_fattura DATE,numero_fattura VARCHAR(50),fk_tipopagamento INTEGER,fk_banca INTEGER,fk_lotto INTEGER,particella VARCHAR(50),qta_totale DOUBLE,media DOUBLE,pagato YESNO,fatturato YESNO,nome_fondo VARCHAR(250),annota MEMO,fkfondo INTEGER,contatore VARCHAR(50) ,fkmag1 INTEGER,fkcul INTEGER)"
            Dim comando As New OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
            test = True
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
            ' A failure, for example when testata_fondi1 already exists, is silent and reported
            ' only through the False result.
            test = False
        End Try
        Return test
    End Function
    ''' <summary>
    ''' Inserts one header row built from the object's fields, in a transaction, after three guards:
    ''' campi_obbligatori, the -1 id check and verifica_id for the idtestata/anno pair. Returns True
    ''' only after commit. Returns False if a guard stops it or if the INSERT fails and is rolled
    ''' back.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_testata_fondi) As Boolean
        Dim connessione As OleDbConnection
        Dim test As Boolean = False
        'data_acquisto,'fk_soggetto,'fk_prodotto,'anno,stima,valore,'data_fattura,'numero_fattura,'fk_tipopagamento,'fk_banca,'fk_lotto,
        'particella,qta_totale,media,pagato,evaso,
        'nome_fondo,annotazioni,fkfondo
        'campi_obbligatori
        If campi_obbligatori(obj) = True Then
            test = False
            Return test
        End If
        ' -1 is what contatore_record and contatore_record_codice return when they fail, so an id
        ' taken from a failed counter is refused here.
        If obj.idfondo = -1 Then
            test = False
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            ' Exit Function returns the function's default value, which is False for a Boolean.
            Exit Function
        End If
        Dim transazione As OleDbTransaction = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            transazione = connessione.BeginTransaction
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            query = "INSERT INTO testata_fondi1 (idtestata,data_acquisto,fk_soggetto,fk_prodotto,anno,stima,valore,data_fattura,numero_fattura,fk_tipopagamento,fk_banca,fk_lotto,particella,qta_totale,media,pagato,fatturato,nome_fondo,annota,fkfondo,contatore,fkmag1,fkcul) VALUES (@idtestata,@data_acquisto,@fk_soggetto,@fk_prodotto,@anno,@stima,@valore,@data_fattura,@numero_fattura,@fk_tipopagamento,@fk_banca,@fk_lotto,@particella,@qta_totale,@media,@pagato,@fatturato,@nome_fondo,@annota,@fkfondo,@contatore,@fkmag1,@fkcul)"
            ' verifica_id runs on the same connection and transaction. A False result is handled
            ' as the id already being taken for that year. Exit Try then jumps past the catch and
            ' returns False before any parameter is bound.
            If verifica_id("testata_fondi1", "idtestata", "anno", obj.idfondo, obj.anno, connessione, transazione) = False Then
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                transazione = Nothing
                connessione.Close()
                connessione = Nothing
                test = False
                Exit Try
            End If
            ' Property names differ from column names: idfondo fills idtestata, fkarticolo fills
            ' fk_prodotto, data_documento fills data_fattura and numero_documento fills
            ' numero_fattura. Likewise evaso fills fatturato, annotazioni fills annota,
            ' fk_magazzino fills fkmag1 and fk_cultivar fills fkcul.
            aggiungi_parametro(comando, "@idtestata", OleDbType.Integer, obj.idfondo)
            ' IsDate chooses between a typed date and NULL, so a non-date value is stored as NULL
            ' instead of failing the conversion.
            If IsDate(obj.data_acquisto) Then
                aggiungi_parametro(comando, "@data_acquisto", OleDbType.Date, obj.data_acquisto)
            Else
                comando.Parameters.AddWithValue("@data_acquisto", DBNull.Value)
            End If
            aggiungi_parametro(comando, "@fk_soggetto", OleDbType.Integer, obj.fksoggetto)
            aggiungi_parametro(comando, "@fk_prodotto", OleDbType.Integer, obj.fkarticolo)
            aggiungi_parametro(comando, "@anno", OleDbType.Integer, obj.anno)
            aggiungi_parametro(comando, "@stima", OleDbType.Double, obj.stima)
            aggiungi_parametro(comando, "@valore", OleDbType.Double, obj.valore)
            If IsDate(obj.data_documento) Then
                aggiungi_parametro(comando, "@data_fattura", OleDbType.Date, obj.data_documento)
            Else
                comando.Parameters.AddWithValue("@data_fattura", DBNull.Value)
            End If
            ' Concatenating "" turns a Nothing or DBNull value into an empty string before the
            ' text parameter is bound.
            aggiungi_parametro(comando, "@numero_fattura", OleDbType.VarChar, obj.numero_documento & "")
            aggiungi_parametro(comando, "@fk_tipopagamento", OleDbType.Integer, obj.fktipopagamento)
            aggiungi_parametro(comando, "@fk_banca", OleDbType.Integer, obj.fkbanca)
            aggiungi_parametro(comando, "@fk_lotto", OleDbType.Integer, obj.fklotto)
            aggiungi_parametro(comando, "@particella", OleDbType.VarChar, obj.particella & "")
            aggiungi_parametro(comando, "@qta_totale", OleDbType.Double, obj.qtatotale & "")
            aggiungi_parametro(comando, "@media", OleDbType.Double, obj.media)
            aggiungi_parametro(comando, "@pagato", OleDbType.Boolean, obj.pagato)
            aggiungi_parametro(comando, "@fatturato", OleDbType.Boolean, obj.evaso)
            aggiungi_parametro(comando, "@nome_fondo", OleDbType.VarChar, obj.nome_fondo & "")
            aggiungi_parametro(comando, "@annota", OleDbType.VarChar, obj.annotazioni & "")
            aggiungi_parametro(comando, "@fkfondo", OleDbType.Integer, obj.fkfondo)
            aggiungi_parametro(comando, "@contatore", OleDbType.VarChar, obj.contatore & "")
            ' fkmag1 and fkcul are bound directly as integers here, without the DBNull branch used
            ' in crea_copia_tabella.
            aggiungi_parametro(comando, "@fkmag1", OleDbType.Integer, obj.fk_magazzino)
            aggiungi_parametro(comando, "@fkcul", OleDbType.Integer, obj.fk_cultivar)
            comando.CommandText = query
            comando.Transaction = transazione
            ' The INSERT, the verifica_id check and the commit all share one transaction, so
            ' nothing is stored unless the commit is reached.
            comando.ExecuteNonQuery()
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            test = True
        Catch ex As Exception
            transazione.Rollback()
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            test = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
        Return test
    End Function

    ''' <summary>
    ''' Recomputes qta_totale and media for every header from righe_fondi1, then copies each media
    ''' into magazzino.prezzo_netto. Everything runs on one connection without a transaction, so an
    ''' error part way leaves the rows already updated. Errors only produce a message; nothing is
    ''' returned.
    ''' </summary>
    Public Sub allinea_totale_qta_e_media()
        Dim connessione As OleDbConnection = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            Dim query As String
            query = "UPDATE testata_fondi1 SET qta_totale=0 AND media=0"
            Dim comando_upd As New OleDbCommand
            comando_upd.Connection = connessione
            comando_upd.CommandText = query
            comando_upd.ExecuteNonQuery()
            comando_upd = Nothing
            'qta_totale
            query = "SELECT fktestata,anno,SUM(QTA) AS totqta FROM righe_fondi1 GROUP BY fktestata,anno"
            Dim testo As New OleDbCommand
            testo.Connection = connessione
            testo.CommandText = query
            Dim ind As OleDbDataReader = testo.ExecuteReader
            testo = Nothing
            If ind.HasRows Then
                While ind.Read
                    ' Headers are matched on both fktestata and anno, the same pair that
                    ' identifies a header everywhere in this class.
                    query = "UPDATE testata_fondi1 SET qta_totale=@qta_totale WHERE idtestata=@idtestata AND anno=@anno"
                    Dim comando_qta As New OleDbCommand
                    comando_qta.Connection = connessione
                    comando_qta.CommandText = query
                    aggiungi_parametro(comando_qta, "@qta_totale", OleDbType.Double, ind.Item("totqta"))
                    aggiungi_parametro(comando_qta, "@idtestata", OleDbType.Integer, ind.Item("fktestata"))
                    aggiungi_parametro(comando_qta, "@anno", OleDbType.Integer, ind.Item("anno"))
                    comando_qta.ExecuteNonQuery()
                    comando_qta = Nothing
                End While
            End If
            ind.Close()
            ind = Nothing
            testo = Nothing
            'media
            query = "SELECT idtestata,anno,qta_totale,valore FROM testata_fondi1"
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            Dim ind1 As OleDbDataReader = comando.ExecuteReader
            comando = Nothing
            Dim media As Double
            If ind1.HasRows Then
                While ind1.Read
                    ' A qta_totale of zero or less gives media 0, which also avoids dividing by
                    ' zero. Example: valore 1000 over qta_totale 300 gives 3.3333.
                    If ind1.Item("qta_totale") > 0 Then
                        media = CDbl(ind1.Item("valore") / ind1.Item("qta_totale"))
                    Else
                        media = 0
                    End If
                    query = "UPDATE testata_fondi1 SET media=@media WHERE idtestata=@idtestata AND anno=@anno"
                    Dim comando_media As New OleDbCommand
                    comando_media.Connection = connessione
                    comando_media.CommandText = query
                    ' The media is rounded to two decimals with halves going away from zero. For
                    ' example, 1000/300 is stored as 3.33, and valore 1 over qta_totale 8 (0.125)
                    ' becomes 0.13, where banker's rounding would give 0.12. A negative result is
                    ' written as 0.
                    If media > 0 Then
                        aggiungi_parametro(comando_media, "@media", OleDbType.Double, Math.Round(media, 2, MidpointRounding.AwayFromZero))
                    Else
                        aggiungi_parametro(comando_media, "@media", OleDbType.Double, 0)
                    End If
                    aggiungi_parametro(comando_media, "@idtestata", OleDbType.Integer, ind1.Item("idtestata"))
                    aggiungi_parametro(comando_media, "@anno", OleDbType.Integer, ind1.Item("anno"))
                    comando_media.ExecuteNonQuery()
                    comando_media = Nothing
                    ' The same rounded media becomes prezzo_netto of the magazzino rows linked to
                    ' this header through fkfondipendenti and the same anno.
                    query = "UPDATE magazzino SET prezzo_netto=@prezzo_netto WHERE fkfondipendenti=@fkfondipendenti AND anno=@anno"
                    Dim comando_mag As New OleDbCommand
                    comando_mag.Connection = connessione
                    comando_mag.CommandText = query
                    If media > 0 Then
                        aggiungi_parametro(comando_mag, "@prezzo_netto", OleDbType.Double, Math.Round(media, 2, MidpointRounding.AwayFromZero))
                    Else
                        aggiungi_parametro(comando_mag, "@prezzo_netto", OleDbType.Double, 0)
                    End If
                    aggiungi_parametro(comando_mag, "@fkfondipendenti", OleDbType.Integer, ind1.Item("idtestata"))
                    aggiungi_parametro(comando_mag, "@anno", OleDbType.Integer, ind1.Item("anno"))
                    comando_mag.ExecuteNonQuery()
                    comando_mag = Nothing
                    media = 0
                End While
            End If
            ind1.Close()
            ind1 = Nothing
            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Sub
    ''' <summary>
    ''' Writes the caller's qtatotale and media to one header and copies media into
    ''' magazzino.prezzo_netto for the linked rows. Both UPDATEs share one transaction, so either
    ''' both apply or neither does. If no row matches the idtestata and anno, nothing changes and
    ''' the method still returns True.
    ''' </summary>
    Public Function aggirona_qta_e_media(ByVal obj As tabella_testata_fondi) As Boolean
        Dim test As Boolean = False
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            transazione = connessione.BeginTransaction
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            query = "UPDATE testata_fondi1 SET qta_totale=@qta_totale,media=@media WHERE idtestata=@idtestata AND anno=@anno"
            aggiungi_parametro(comando, "@qta_totale", OleDbType.Double, obj.qtatotale)
            aggiungi_parametro(comando, "@media", OleDbType.Double, obj.media)
            aggiungi_parametro(comando, "@idtestata", OleDbType.Integer, obj.idfondo)
            aggiungi_parametro(comando, "@anno", OleDbType.Integer, obj.anno)
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            Dim com As New OleDbCommand
            com.Connection = connessione
            query = "UPDATE magazzino SET prezzo_netto=@prezzo_netto WHERE fkfondipendenti=@fkfondipendenti AND anno=@anno"
            ' No rounding is applied here, unlike allinea_totale_qta_e_media; the price is stored
            ' exactly as the caller passes it.
            aggiungi_parametro(com, "@prezzo_netto", OleDbType.Double, obj.media)
            aggiungi_parametro(com, "@fkfondipendenti", OleDbType.Integer, obj.idfondo)
            aggiungi_parametro(com, "@anno", OleDbType.Integer, obj.anno)
            com.CommandText = query
            com.Transaction = transazione
            com.ExecuteNonQuery()
            com = Nothing
            ' Commit comes only after both UPDATEs have run, so the header and its stock prices
            ' change together.
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            test = True
        Catch ex As Exception
            transazione.Rollback()
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            test = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return test
    End Function
    ''' <summary>
    ''' After a Yes/No confirmation, deletes the header, its righe_fondi1 lines and its magazzino
    ''' rows for the same idtestata and anno. It then frees the lot by setting lotti.fkfondipend to
    ''' 0. All four statements share one transaction, so an error rolls every one of them back.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_testata_fondi) As Boolean
        Dim messaggio_di_risposta As Integer
        Dim test As Boolean = False
        messaggio_di_risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' Declining returns False without touching the database.
        If messaggio_di_risposta = MsgBoxResult.No Then
            test = False
            Return test
        End If
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            transazione = connessione.BeginTransaction
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            ' Deleting the header before its lines is safe only because all four statements commit
            ' or roll back together.
            query = "DELETE FROM testata_fondi1  WHERE idtestata=@idtestata AND anno=@anno"
            aggiungi_parametro(comando, "@idtestata", OleDbType.Integer, obj.idfondo)
            aggiungi_parametro(comando, "@anno", OleDbType.Integer, obj.anno)
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            comando = Nothing
            Dim com As New OleDbCommand
            com.Connection = connessione
            ' Lines are matched by fktestata and anno, the same pair that identifies the header
            ' deleted just before.
            query = "DELETE FROM righe_fondi1  WHERE fktestata=@fktestata AND anno=@anno"
            aggiungi_parametro(com, "@fktestata", OleDbType.Integer, obj.idfondo)
            aggiungi_parametro(com, "@anno", OleDbType.Integer, obj.anno)
            com.CommandText = query
            com.Transaction = transazione
            com.ExecuteNonQuery()
            com = Nothing
            Dim comm1 As New OleDbCommand
            comm1.Connection = connessione
            ' Stock rows are linked through fkfondipendenti, which holds the header's idtestata.
            query = "DELETE FROM magazzino "
            query += " WHERE fkfondipendenti=@fkfondipendenti AND anno=@anno"
            aggiungi_parametro(comm1, "@fkfondipendenti", OleDbType.Integer, obj.idfondo)
            aggiungi_parametro(comm1, "@anno", OleDbType.Integer, obj.anno)
            comm1.CommandText = query
            comm1.Transaction = transazione
            comm1.ExecuteNonQuery()
            comm1 = Nothing
            Dim comm2 As New OleDbCommand
            comm2.Connection = connessione
            ' Only the lot in obj.fklotto is reset. If it is 0 or matches no lot, no row changes
            ' and the transaction still commits.
            query = "UPDATE lotti SET fkfondipend=0"
            query += " WHERE idlotto=@idlotto"
            aggiungi_parametro(comm2, "@idlotto", OleDbType.Integer, obj.fklotto)
            comm2.CommandText = query
            comm2.Transaction = transazione
            comm2.ExecuteNonQuery()
            comm2 = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            test = True
        Catch ex As Exception
            transazione.Rollback()
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            test = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return test
    End Function
    ''' <summary>
    ''' Checks that the contatore code is not already used in testata_fondi1 for the same anno.
    ''' Returns False with a warning when it is in use. Returns True when the code is free or empty,
    ''' and False after an error message.
    ''' </summary>
    Public Function controllo(ByVal obj As tabella_testata_fondi) As Boolean
        Dim test As Boolean = False
        Dim connessione As OleDbConnection = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            Dim comando As New OleDbCommand
            Dim id_record As Integer
            comando.Connection = connessione
            ' An empty contatore skips the query, leaving id_record at 0 so the check passes.
            If obj.contatore <> "" Then
                query = "SELECT COUNT(idtestata) FROM testata_fondi1  WHERE contatore=@contatore AND anno=@anno"
                aggiungi_parametro(comando, "@contatore", OleDbType.VarChar, obj.contatore)
                aggiungi_parametro(comando, "@anno", OleDbType.Integer, obj.anno)
                comando.CommandText = query
                id_record = CInt(comando.ExecuteScalar)
            End If
            ' The query does not exclude obj.idfondo, so a row that already holds this code counts
            ' as well. Any count above zero blocks it.
            If id_record > 0 Then
                MsgBox("Attenzione codice già inserite", MsgBoxStyle.Exclamation, "DrateZo")
                comando = Nothing
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
                test = False
                Return test
            End If
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            test = True
        Catch ex As Exception
            test = False
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return test
    End Function
    ''' <summary>
    ''' Lists headers whose data_acquisto lies between dal and al, both ends included, with optional
    ''' filters taken from obj. The lookup tables are joined to supply display names. Returns an
    ''' empty list when nothing matches and Nothing after an error.
    ''' </summary>
    Public Function elenco_record(ByVal dal As Date, ByVal al As Date, ByVal obj As tabella_testata_fondi) As List(Of tabella_testata_fondi)
        Dim risultati As List(Of tabella_testata_fondi) = Nothing
        Dim connessione As OleDbConnection = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            ' Access needs each additional LEFT JOIN nested in parentheses, hence seven opening
            ' brackets for eight joins. fondi is joined twice on the same key: f1 supplies
            ' descrizione_fondo and f2 supplies particella, so the header's own particella column
            ' is not read. Dates are written inline as #MM/dd/yyyy# literals, the month-first form
            ' Access date literals use.
            query = "SELECT " & _
                             "idtestata ," & _
                             "data_acquisto," & _
                             "fk_soggetto," & _
                             "anagrafica.denominazione AS dnanag," & _
                             "fk_prodotto," & _
                             "articoli.descrizione AS dsart," & _
                             "testata_fondi1.anno AS ann," & _
                             "stima," & _
                             "valore," & _
                             "data_fattura," & _
                             "numero_fattura," & _
                             "fk_tipopagamento," & _
                             "tipi_pagamenti.descrizione_pagamento AS dspg," & _
                             "testata_fondi1.fk_banca AS fkbnc," & _
                             "banca.descrizione_banca AS dsbc," & _
                             "fk_lotto," & _
                             "lotti.codice_lotto AS cdlt," & _
                             "qta_totale," & _
                             "media," & _
                             "pagato," & _
                             "fatturato," & _
                             "f1.descrizione_fondo AS dsfd," & _
                             "annota," & _
                             "fkfondo," & _
                             "f2.particella AS prt," & _
                             "contatore," & _
                             "cultivar.descrizione_cultivar AS dscul " & _
                                    "FROM ((((((( testata_fondi1 " & _
                                    " LEFT JOIN anagrafica ON testata_fondi1.fk_soggetto=anagrafica.id_anagrafica)" & _
                                    " LEFT JOIN articoli ON testata_fondi1.fk_prodotto=articoli.id_prodotto)" & _
                                    " LEFT JOIN tipi_pagamenti ON testata_fondi1.fk_tipopagamento=tipi_pagamenti.id_pagamento)" & _
                                    " LEFT JOIN banca ON testata_fondi1.fk_banca=banca.id_banca)" & _
                                    " LEFT JOIN lotti ON testata_fondi1.fk_lotto=lotti.idlotto)" & _
                                    " LEFT JOIN fondi AS f1 ON testata_fondi1.fkfondo=f1.id_terreno)" & _
                                    " LEFT JOIN fondi AS f2 ON testata_fondi1.fkfondo=f2.id_terreno)" & _
                                    " LEFT JOIN cultivar ON testata_fondi1.fkcul=cultivar.id_cultivar " & _
                            "WHERE data_acquisto BETWEEN  #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "#"
            Dim comando As New OleDbCommand
            ' Each foreign-key filter applies only when its value is above 0, so 0 means no
            ' filter. The numbers are written into the SQL text directly.
            If obj.fksoggetto > 0 Then
                query = query & " AND fk_soggetto=" & obj.fksoggetto
            End If
            If obj.fklotto > 0 Then
                query = query & " AND fk_lotto=" & obj.fklotto
            End If
            If obj.fkarticolo > 0 Then
                query = query & " AND fk_prodotto=" & obj.fkarticolo
            End If
            ' The Boolean filters are gated by their own attiva_ flags because False is itself a
            ' value to search for. VB writes the Boolean into the SQL text as True or False.
            If obj.attiva_ricerca_evaso = True Then
                query = query & " AND fatturato=" & obj.evaso
            End If
            If obj.attiva_ricerca_pagato = True Then
                query = query & " AND pagato=" & obj.pagato
            End If
            ' contatore is the only filter bound as a parameter and the only placeholder in this
            ' query, so positional binding cannot be confused here.
            If obj.contatore <> "" Then
                query = query & " AND contatore=@contatore"
                'contaotore è di tipo testo
                aggiungi_parametro(comando, "@contatore", OleDbType.VarChar, obj.contatore)
            End If
            ' CSTR makes the secondary sort textual within each purchase date, so a contatore of
            ' "10" sorts before "9".
            query = query & " ORDER BY data_acquisto,CSTR(contatore) ASC"
            comando.Connection = connessione
            comando.CommandText = query
            Dim datareader As OleDbDataReader = comando.ExecuteReader
            ' The list is created only after the reader opens. An error before this point returns
            ' Nothing, while a query with no rows returns an empty list.
            risultati = New List(Of tabella_testata_fondi)
            If datareader.HasRows Then
                While datareader.Read
                    Dim record_trovato As New tabella_testata_fondi
                    With record_trovato
                        ' Names from joined tables go through ToString, so a missing joined row
                        ' yields "". The CInt, CDbl and CBool conversions of the header's own
                        ' columns throw on NULL, which sends the whole call to the catch and makes
                        ' it return Nothing.
                        .idfondo = CInt(datareader.Item("idtestata"))
                        .data_acquisto = datareader.Item("data_acquisto")
                        .fksoggetto = CInt(datareader.Item("fk_soggetto"))
                        .denominazione_soggetto = datareader.Item("dnanag").ToString()
                        .fkarticolo = CInt(datareader.Item("fk_prodotto"))
                        .descrizione_articolo = datareader.Item("dsart").ToString()
                        ' A cultivar description is appended to the article text, so article "A"
                        ' with cultivar "B" reads "A - B".
                        If datareader.Item("dscul").ToString <> "" Then
                            .descrizione_articolo = .descrizione_articolo & " - " & datareader.Item("dscul").ToString
                        End If
                        .anno = CInt(datareader.Item("ann"))
                        .stima = CDbl(datareader.Item("stima"))
                        .valore = CDbl(datareader.Item("valore"))
                        .data_documento = (datareader.Item("data_fattura"))
                        .numero_documento = datareader.Item("numero_fattura").ToString
                        .fktipopagamento = CInt(datareader.Item("fk_tipopagamento"))
                        .denominazione_tipopagamento = datareader.Item("dspg").ToString
                        .fkbanca = CInt(datareader.Item("fkbnc"))
                        .denominazione_banca = datareader.Item("dsbc").ToString
                        .fklotto = CInt(datareader.Item("fk_lotto"))
                        .lotto = datareader.Item("cdlt").ToString
                        .particella = datareader.Item("prt").ToString
                        .qtatotale = CDbl(datareader.Item("qta_totale"))
                        .media = CDbl(datareader.Item("media"))
                        .pagato = CBool(datareader.Item("pagato"))
                        .evaso = CBool(datareader.Item("fatturato"))
                        .nome_fondo = datareader.Item("dsfd").ToString
                        .annotazioni = datareader.Item("annota").ToString
                        .fkfondo = CInt(datareader.Item("fkfondo"))
                        .contatore = datareader.Item("contatore").ToString
                        .descrizione_cultivar = datareader.Item("dscul").ToString
                        ' saldo is stima minus qtatotale; for example, stima 500 and qtatotale 320
                        ' give 180.
                        .saldo = .stima - .qtatotale
                    End With
                    risultati.Add(record_trovato)
                    record_trovato = Nothing
                End While
                datareader.Close()
                datareader = Nothing
            End If
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            risultati = Nothing
        End Try
        Return risultati
    End Function
    ''' <summary>
    ''' Loads the single header identified by obj.idfondo and obj.anno, with the same joins as
    ''' elenco_record plus fkmag1 and fkcul. Returns Nothing when no row matches or after an error.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_testata_fondi) As tabella_testata_fondi
        Dim record_trovato As tabella_testata_fondi = Nothing
        Dim connessione As OleDbConnection = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            query = "SELECT " & _
                   "idtestata," & _
                   "data_acquisto," & _
                       "fk_soggetto," & _
                       "fkfondo," & _
                       "anagrafica.denominazione AS dnanag," & _
                       "fk_prodotto," & _
                       "articoli.descrizione AS dsart," & _
                       "testata_fondi1.anno AS ann," & _
                       "stima," & _
                       "valore," & _
                       "data_fattura," & _
                       "numero_fattura," & _
                       "fk_tipopagamento," & _
                       "tipi_pagamenti.descrizione_pagamento AS dspg," & _
                       "testata_fondi1.fk_banca AS fkbnc," & _
                       "banca.descrizione_banca AS dsbc," & _
                       "fk_lotto," & _
                       "lotti.codice_lotto AS cdlt," & _
                       "qta_totale," & _
                       "media," & _
                       "pagato," & _
                       "fatturato," & _
                       "f1.descrizione_fondo AS dsfd," & _
                       "annota," & _
                       "fkfondo," & _
                       "f2.particella AS prt," & _
                       "contatore," & _
                       "fkmag1," & _
                       "fkcul," & _
                             "cultivar.descrizione_cultivar AS dscul " & _
                                "FROM ((((((( testata_fondi1 " & _
                                " LEFT JOIN anagrafica ON testata_fondi1.fk_soggetto=anagrafica.id_anagrafica)" & _
                                " LEFT JOIN articoli ON testata_fondi1.fk_prodotto=articoli.id_prodotto)" & _
                                " LEFT JOIN tipi_pagamenti ON testata_fondi1.fk_tipopagamento=tipi_pagamenti.id_pagamento)" & _
                                " LEFT JOIN banca ON testata_fondi1.fk_banca=banca.id_banca)" & _
                                " LEFT JOIN lotti ON testata_fondi1.fk_lotto=lotti.idlotto)" & _
                                " LEFT JOIN fondi AS f1 ON testata_fondi1.fkfondo=f1.id_terreno)" & _
                                " LEFT JOIN fondi AS f2 ON testata_fondi1.fkfondo=f2.id_terreno)" & _
                                 " LEFT JOIN cultivar ON testata_fondi1.fkcul=cultivar.id_cultivar " & _
                "WHERE idtestata=@idtestata AND testata_fondi1.anno=@testata_fondi1.anno"
            Dim comando As New OleDbCommand

            aggiungi_parametro(comando, "@idtestata", OleDbType.Integer, obj.idfondo)
            ' The placeholder name @testata_fondi1.anno only needs to be added second, because OLE
            ' DB binds parameters by position.
            aggiungi_parametro(comando, "@testata_fondi1.anno", OleDbType.Integer, obj.anno)
            comando.Connection = connessione
            comando.CommandText = query
            Dim datareader As OleDbDataReader = comando.ExecuteReader
            ' Only the first matching row is read; any further row with the same idtestata and
            ' anno is ignored.
            If datareader.HasRows Then
                datareader.Read()
                record_trovato = New tabella_testata_fondi
                With record_trovato
                    .idfondo = CInt(datareader.Item("idtestata"))
                    .data_acquisto = (datareader.Item("data_acquisto"))
                    .fksoggetto = CInt(datareader.Item("fk_soggetto"))
                    .fkfondo = CInt(datareader.Item("fkfondo"))
                    .denominazione_soggetto = datareader.Item("dnanag").ToString()
                    .fkarticolo = CInt(datareader.Item("fk_prodotto"))
                    .descrizione_articolo = datareader.Item("dsart").ToString()
                    .anno = CInt(datareader.Item("ann"))
                    .stima = CDbl(datareader.Item("stima"))
                    .valore = CDbl(datareader.Item("valore"))
                    .data_documento = (datareader.Item("data_fattura"))
                    .numero_documento = datareader.Item("numero_fattura").ToString
                    .fktipopagamento = CInt(datareader.Item("fk_tipopagamento"))
                    .denominazione_tipopagamento = datareader.Item("dspg").ToString
                    .fkbanca = CInt(datareader.Item("fkbnc"))
                    .denominazione_banca = datareader.Item("dsbc").ToString
                    .fklotto = CInt(datareader.Item("fk_lotto"))
                    .lotto = datareader.Item("cdlt").ToString
                    .particella = datareader.Item("prt").ToString
                    .qtatotale = CDbl(datareader.Item("qta_totale"))
                    .media = CDbl(datareader.Item("media"))
                    .pagato = CBool(datareader.Item("pagato"))
                    .evaso = CBool(datareader.Item("fatturato"))
                    .nome_fondo = datareader.Item("dsfd").ToString
                    .contatore = datareader.Item("contatore").ToString
                    ' fkmag1 and fkcul can be NULL on older rows. IsNumeric is False for DBNull,
                    ' so those become 0 instead of making CInt throw.
                    If IsNumeric(datareader.Item("fkmag1")) = True Then
                        .fk_magazzino = CInt(datareader.Item("fkmag1"))
                    Else
                        .fk_magazzino = 0
                    End If
                    If IsNumeric(datareader.Item("fkcul")) = True Then
                        .fk_cultivar = CInt(datareader.Item("fkcul"))
                    Else
                        .fk_cultivar = 0
                    End If
                    .descrizione_cultivar = datareader.Item("dscul").ToString
                    .annotazioni = datareader.Item("annota").ToString
                End With
                datareader.Close()
                datareader = Nothing
            End If
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            record_trovato = Nothing
        End Try
        Return record_trovato
    End Function
    ''' <summary>
    ''' Hands out the next number from the indici row with idindice 48. It reads numeroindice, adds
    ''' one, writes it back and returns it, all inside one transaction so the read and the write
    ''' commit together. For example, a stored 41 returns 42 and leaves 42 stored. Any error rolls
    ''' back and returns -1, which inserimento_record refuses.
    ''' </summary>
    Public Function contatore_record(ByVal anno As Integer) As Integer
        Dim resul_contatore As Integer
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            ' -1 is set first so it stands as the result if anything below throws; the catch sets
            ' it again.
            resul_contatore = -1
            transazione = connessione.BeginTransaction
            Dim comando_select As New OleDbCommand
            query = "SELECT numeroindice FROM indici WHERE idindice=48"
            comando_select.Connection = connessione
            comando_select.CommandText = query
            comando_select.Transaction = transazione
            ' ExecuteScalar returns the first column of the first row, which CInt turns into the
            ' current counter before it is incremented.
            resul_contatore = CInt(comando_select.ExecuteScalar)
            resul_contatore = resul_contatore + 1
            comando_select.Dispose()
            comando_select = Nothing
            Dim comando_update As New OleDbCommand
            query = "UPDATE indici SET numeroindice=" & resul_contatore & " WHERE idindice=48"
            comando_update.Connection = connessione
            comando_update.CommandText = query
            comando_update.Transaction = transazione
            comando_update.ExecuteNonQuery()
            comando_update.Dispose()
            comando_update = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            transazione.Rollback()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            resul_contatore = -1
        End Try
        Return resul_contatore
    End Function
    ''' <summary>
    ''' Overwrites valore in the contatori_codici row with idcon 1 with the given id. The next
    ''' contatore_record_codice call then returns id + 1, so passing 100 makes the next call return
    ''' 101. Returns True after commit, or False after rollback and a message.
    ''' </summary>
    Public Function aggiorna_contatorerecordcodice(ByVal id As Integer) As Boolean
        Dim test As Boolean = False
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            transazione = connessione.BeginTransaction
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            ' Row idcon 1 is the only contatori_codici row this class reads or writes.
            query = "UPDATE contatori_codici SET valore=@valore WHERE idcon=1"
            aggiungi_parametro(comando, "@valore", OleDbType.Integer, id)
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            test = True
        Catch ex As Exception
            transazione.Rollback()
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            test = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return test
    End Function
    ''' <summary>
    ''' Uses the same read, increment and write scheme as contatore_record, on valore in the
    ''' contatori_codici row with idcon 1. For example, a stored 7 returns 8 and leaves 8 stored. On
    ''' any error it rolls back and returns -1.
    ''' </summary>
    Public Function contatore_record_codice() As Integer
        Dim resul_contatore As Integer
        Dim connessione As OleDbConnection
        Dim transazione As OleDbTransaction = Nothing
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            resul_contatore = -1
            transazione = connessione.BeginTransaction
            Dim comando_select As New OleDbCommand
            query = "SELECT idcon,valore FROM contatori_codici WHERE idcon=1"
            comando_select.Connection = connessione
            comando_select.CommandText = query
            comando_select.Transaction = transazione
            Dim datareader As OleDbDataReader = comando_select.ExecuteReader
            resul_contatore = 0
            ' If row idcon 1 is missing, Read returns False and the following Item access throws,
            ' so the method returns -1.
            Dim letto As Boolean = datareader.Read
            resul_contatore = CInt(datareader.Item("valore"))
            resul_contatore = resul_contatore + 1          'valore incrementale
            datareader.Close()
            datareader = Nothing
            'faccio l'update
            Dim comando_update As New OleDbCommand
            ' The incremented value is written back inside the same transaction as the read. The
            ' caller's number and the stored one are therefore always the same after commit.
            query = "UPDATE contatori_codici SET valore=" & resul_contatore & " WHERE idcon=1"
            comando_update.Connection = connessione
            comando_update.CommandText = query
            comando_update.Transaction = transazione
            comando_update.ExecuteNonQuery()
            comando_select.Dispose()
            comando_select = Nothing
            comando_update.Dispose()
            comando_update = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
        Catch ex As Exception
            transazione.Rollback()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            resul_contatore = -1
        End Try
        Return resul_contatore
    End Function
End Class
