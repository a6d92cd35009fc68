' Manages the rows of a table of funds (righe_fondi1) and rebuilds the stock movements in
' magazzino that are derived from those rows. Every public method opens its own OleDb connection
' from the string kept by the constructor and closes it before returning. sistema_magazzino
' regenerates all linked movements in one transaction, and elimina_record deletes a row together
' with the movements that point at it. crea_tabella, crea_tabella_copia and crea_copia_tabella
' create the two tables and copy the older righe_fondi rows into righe_fondi1. Errors are caught
' and shown in a message box, and a failure value is returned: False, 0, -1 or Nothing.
Imports System.Data.Sql
Imports System.Data.OleDb
Imports System.data
Imports System.Math
Public Class manager_tabella_righe_fondi


    ''' <summary>
    ''' SQL text shared by all methods: each method overwrites it before every command, so its value
    ''' is only meaningful within the method that last set it.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor; every method builds a new connection from it instead of keeping
    ''' one open between calls.
    ''' </summary>
    Private stringa_di_connesione As String
    ''' <summary>
    ''' Stores the connection string only; no connection is opened until a method is called.
    ''' </summary>
    Sub New(ByVal connection_string As String)

        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Returns how far the row count and the movement count disagree: rows of righe_fondi1 with a
    ''' product are compared with magazzino movements linked to a fund header with an article.
    ''' Returns 0 if both counts match or an error occurs, and shows the error message in that case.
    ''' </summary>
    Public Function log_fondipendenti() As Integer
        Dim connessione As OleDbConnection

        log_fondipendenti = 0
        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()

        Try


            Dim Comando_sql As New OleDbCommand
            Comando_sql.Connection = connessione
            query = "SELECT COUNT(idrighe) FROM righe_fondi1 WHERE fk_prodotto>0 "

            Comando_sql.CommandText = query
            Dim conteggio_righe As Integer = Comando_sql.ExecuteScalar
            Comando_sql = Nothing
            Dim comando1 As New OleDbCommand
            comando1.Connection = connessione
            query = "SELECT COUNT(id_magazzino) FROM magazzino WHERE fkfondipendenti>0 AND fk_articolo>0 "
            comando1.CommandText = query
            Dim conteggio_righe_magazzino As Integer = comando1.ExecuteScalar
            comando1 = Nothing

            ' Example: 120 rows and 117 movements give 3; 110 rows and 115 movements give -5,
            ' which the sign flip below turns into 5.
            Dim documenti_da_cessare As Integer = conteggio_righe - conteggio_righe_magazzino
            connessione.Close()
            connessione = Nothing
            ' Only the size of the gap is reported, so the caller cannot tell whether rows or
            ' movements are in excess.
            If documenti_da_cessare < 0 Then
                documenti_da_cessare = documenti_da_cessare * -1
            End If
            log_fondipendenti = documenti_da_cessare
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing


            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function
    ''' <summary>
    ''' Discards every magazzino movement linked to a fund header and recreates one load movement
    ''' per row of righe_fondi1. New ids come from a counter in indici that is read at the start and
    ''' written back at the end. The delete, the inserts and the counter update share one
    ''' transaction, so on any error the old movements and the counter are restored by the rollback.
    ''' Returns True only after the commit.
    ''' </summary>
    Public Function sistema_magazzino() As Boolean

        Dim connessione As OleDbConnection

        sistema_magazzino = False

        connessione = New OleDbConnection

        connessione.ConnectionString = stringa_di_connesione

        connessione.Open()

        Dim transazione As OleDbTransaction
        transazione = Nothing
        Try
            ' The delete comes first so the rebuild never duplicates movements; rows with
            ' fkfondipendenti 0 or less are movements of other origins and are kept.
            query = "DELETE FROM magazzino WHERE fkfondipendenti >0"
            transazione = connessione.BeginTransaction
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            comando = Nothing


            ' The INNER JOIN on both idtestata and anno drops any row whose header is missing for
            ' that year, so such rows get no movement. The LEFT JOINs to imballi and articoli can
            ' yield NULL in dsimb and fkrg, which the IsNumeric checks below turn into 0.
            query = "SELECT idrighe,fktestata,righe_fondi1.anno AS an1,data,numero,righe_fondi1.fk_prodotto AS fkprd,casse,qta,prezzo,fktestata,pag,ft,l1,fklottoe,dslottoe,fkmag,fkimbf,imballi.descrizione_imballo AS dsimb,annataf,testata_fondi1.fkmag1 AS fkmg,testata_fondi1.media AS pzmd,testata_fondi1.fk_soggetto AS fksg,articoli.fkregistro AS fkrg FROM ((righe_fondi1 LEFT JOIN imballi ON imballi.id_imballo=righe_fondi1.fkimbf) INNER JOIN testata_fondi1 ON testata_fondi1.idtestata=righe_fondi1.fktestata AND testata_fondi1.anno=righe_fondi1.anno) LEFT JOIN articoli ON articoli.id_prodotto=righe_fondi1.fk_prodotto"

            Dim comando_gestione As New OleDbCommand
            comando_gestione.Connection = connessione
            comando_gestione.CommandText = query
            comando_gestione.Transaction = transazione
            Dim reader_generico As OleDbDataReader
            reader_generico = comando_gestione.ExecuteReader
            comando_gestione.Dispose()
            comando_gestione = Nothing
            ' Each rebuilt movement takes the next number of the movement counter (indici 30).
            query = "SELECT numeroindice FROM indici WHERE idindice=30"
            Dim comando_contatore As New OleDbCommand
            comando_contatore.Connection = connessione
            comando_contatore.CommandText = query
            comando_contatore.Transaction = transazione
            ' Read inside the transaction so the counter value and the inserted ids are committed
            ' or rolled back together.
            Dim contatore_magazzino As Integer = comando_contatore.ExecuteScalar
            comando_contatore = Nothing
            Dim documenti_da_cessare As Integer = 0
            If reader_generico.HasRows Then
                While reader_generico.Read
                    Dim obj_te As New tabella_righe_fondi
                    With obj_te
                        .id_righe = reader_generico("idrighe")
                        .fktestata = reader_generico("fktestata")
                        .anno = reader_generico("an1")
                        .data_documento = reader_generico("data")

                        ' The warehouse and the price of the movement come from the header
                        ' (fkmag1, media), not from the row's own fkmag and prezzo columns.
                        .fkmag = reader_generico("fkmg")
                        .prezzo = reader_generico("pzmd")

                        ' NULL from the LEFT JOIN fails IsNumeric, so a row whose product has no
                        ' articoli entry gets registry 0 instead of raising a cast error.
                        If IsNumeric(reader_generico("fkrg")) Then
                            .fkregistro = reader_generico("fkrg")
                        Else
                            .fkregistro = 0
                        End If
                        .fk_anagarfaica = reader_generico("fksg")
                        .numero_documento = reader_generico("numero").ToString
                        .fk_articolo = reader_generico("fkprd")
                        .casse = reader_generico("casse")
                        .qta = reader_generico("qta")
                        .fktestata = reader_generico("fktestata")
                        .pagato = reader_generico("pag")
                        .fatturato = reader_generico("ft")
                        .lettera = reader_generico("l1").ToString

                        If IsNumeric(reader_generico("fklottoe")) Then
                            .fk_lotto = reader_generico("fklottoe")
                        Else
                            .fk_lotto = 0
                        End If
                        .descrizione_lotto = reader_generico("dslottoe").ToString
                        If IsNumeric(reader_generico("fkmag")) Then
                            .fk_magazzino = reader_generico("fkmag")
                        Else
                            .fk_magazzino = 0
                        End If

                        If IsNumeric(reader_generico("fkimbf")) Then
                            .fk_imballo = reader_generico("fkimbf")
                        Else
                            .fk_imballo = 0
                        End If
                        .descrizione_imballo = reader_generico("dsimb").ToString
                        .annata = reader_generico("annataf").ToString
                    End With
                    ' OleDb binds parameters by position, not by name, so the aggiungi_parametro
                    ' calls below must stay in the same order as the placeholders in this VALUES
                    ' list.
                    query = "INSERT INTO magazzino (id_magazzino,data,data_operazione,ndoc,fk_anagrafica,fk_articolo,um,carico,scarico,anno,fk_magazzino,fk_cultivar,fk_registro,fk_nomeclatore,fk_lotto_confezionato,nop,fkfondipendenti,fk_catsian,fk_orsian,fk_orspecsian,ps,ef,bio,ctz,incvz,fk_testata_documento,fk_rigo_documento,id_operazione_precedente,cod_lotto,annata,fkrgfdpend,annotazione,prezzo_netto,ivato,fkimballo,dataop1,fktracciaimb) VALUES (@id_magazzino,@data,@data_operazione,@ndoc,@fk_anagrafica,@fk_articolo,@um,@carico,@scarico,@anno,@fk_magazzino,@fk_cultivar,@fk_registro,@fk_nomeclatore,@fk_lotto_confezionato,@nop,@fkfondipendenti,@fk_catsian,@fk_orsian,@fk_orspecsian,@ps,@ef,@bio,@ctz,@incvz,@fk_testata_documento,@fk_rigo_documento,@id_operazione_precedente,@cod_lotto,@annata,@fkrgfdpend,@annotazione,@prezzo_netto,@ivato,@fkimballo,dataop1,@fktracciaimb)"
                    Dim comando1 As New OleDbCommand
                    comando1.Connection = connessione
                    comando1.CommandText = query
                    comando1.Transaction = transazione
                    ' Incremented before use, so the first movement gets the stored value plus
                    ' one. Example: counter 100 and three rows give ids 101, 102 and 103, and 103
                    ' is written back.
                    contatore_magazzino = contatore_magazzino + 1
                    aggiungi_parametro(comando1, "@id_magazzino", OleDbType.Integer, contatore_magazzino)
                    Dim data_documento As Date = obj_te.data_documento
                    aggiungi_parametro(comando1, "@data", OleDbType.Date, data_documento)
                    aggiungi_parametro(comando1, "@data_operazione", OleDbType.Date, data_documento)
                    Dim numerazione_documento As String = obj_te.numero_documento
                    ' The document number carries the letter as a suffix when one is set. Example:
                    ' numero 12 with l1 B gives 12/B; an empty letter leaves 12.
                    If obj_te.lettera <> "" Then
                        numerazione_documento = numerazione_documento + "/" + obj_te.lettera
                    End If
                    aggiungi_parametro(comando1, "@ndoc", OleDbType.VarChar, numerazione_documento & "")
                    aggiungi_parametro(comando1, "@fk_anagrafica", OleDbType.Integer, obj_te.fk_anagarfaica)
                    aggiungi_parametro(comando1, "@fk_articolo", OleDbType.Integer, obj_te.fk_articolo)
                    aggiungi_parametro(comando1, "@um", OleDbType.VarChar, "Kg")
                    ' Every rebuilt movement is a load: carico gets the row quantity and scarico
                    ' stays 0, always in Kg.
                    aggiungi_parametro(comando1, "@carico", OleDbType.Double, obj_te.qta)
                    aggiungi_parametro(comando1, "@scarico", OleDbType.Double, 0)
                    aggiungi_parametro(comando1, "@anno", OleDbType.Integer, obj_te.anno)
                    aggiungi_parametro(comando1, "@fk_magazzino", OleDbType.Integer, obj_te.fkmag)
                    aggiungi_parametro(comando1, "@fk_cultivar", OleDbType.Integer, 0)
                    aggiungi_parametro(comando1, "@fk_registro", OleDbType.Integer, obj_te.fkregistro)
                    aggiungi_parametro(comando1, "@fk_nomeclatore", OleDbType.Integer, -7)
                    aggiungi_parametro(comando1, "@fk_lotto_confezionato", OleDbType.Integer, obj_te.fk_lotto)
                    aggiungi_parametro(comando1, "@nop", OleDbType.Integer, 0)
                    ' The header id goes into fkfondipendenti, which is the column that the delete
                    ' above and log_fondipendenti test with >0.
                    aggiungi_parametro(comando1, "@fkfondipendenti", OleDbType.Integer, obj_te.fktestata)
                    aggiungi_parametro(comando1, "@fk_catsian", OleDbType.Integer, 0)
                    aggiungi_parametro(comando1, "@fk_orsian", OleDbType.Integer, 0)
                    aggiungi_parametro(comando1, "@fk_orspecsian", OleDbType.VarChar, "")
                    aggiungi_parametro(comando1, "@ps", OleDbType.Boolean, False)
                    aggiungi_parametro(comando1, "@ef", OleDbType.Boolean, False)
                    aggiungi_parametro(comando1, "@bio", OleDbType.Boolean, False)
                    aggiungi_parametro(comando1, "@ctz", OleDbType.Boolean, False)
                    aggiungi_parametro(comando1, "@incvz", OleDbType.Boolean, False)
                    aggiungi_parametro(comando1, "@fk_testata_documento", OleDbType.Integer, 0)
                    aggiungi_parametro(comando1, "@fk_rigo_documento", OleDbType.Integer, 0)
                    aggiungi_parametro(comando1, "@id_operazione_precedente", OleDbType.Integer, 0)
                    aggiungi_parametro(comando1, "@cod_lotto", OleDbType.VarChar, obj_te.descrizione_lotto & "")
                    aggiungi_parametro(comando1, "@annata", OleDbType.VarChar, obj_te.annata & "")
                    ' The row id goes into fkrgfdpend; elimina_record uses this link (with anno)
                    ' to remove the movement when its row is deleted.
                    aggiungi_parametro(comando1, "@fkrgfdpend", OleDbType.Integer, obj_te.id_righe)
                    aggiungi_parametro(comando1, "@annotazione", OleDbType.VarChar, "")
                    ' Same header average price (pzmd) that was stored in obj_te.prezzo, read
                    ' again from the reader.
                    aggiungi_parametro(comando1, "@prezzo_netto", OleDbType.Double, reader_generico("pzmd"))
                    aggiungi_parametro(comando1, "@ivato", OleDbType.Boolean, False)
                    aggiungi_parametro(comando1, "@fkimballo", OleDbType.Integer, obj_te.fk_imballo)
                    aggiungi_parametro(comando1, "@dataop1", OleDbType.Date, data_documento)
                    aggiungi_parametro(comando1, "@fktracciaimb", OleDbType.Integer, 0)
                    comando1.ExecuteNonQuery()
                    comando1 = Nothing

                    obj_te = Nothing

                End While


            End If
            ' The reader is closed before the counter UPDATE runs on the same connection and
            ' transaction.
            reader_generico.Close()
            reader_generico = Nothing
            ' With no rows the loop is skipped and the counter is written back unchanged, but the
            ' delete above is still committed.
            query = "UPDATE indici SET numeroindice=@numeroindice WHERE idindice=30"
            comando_contatore = New OleDbCommand
            comando_contatore.Connection = connessione
            comando_contatore.CommandText = query
            comando_contatore.Transaction = transazione
            aggiungi_parametro(comando_contatore, "@numeroindice", OleDbType.Integer, contatore_magazzino)
            comando_contatore.ExecuteNonQuery()
            comando_contatore = Nothing

            ' Nothing is permanent until this commit; the connection is closed only afterwards.
            transazione.Commit()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            sistema_magazzino = True
        Catch ex As Exception
            ' Rolls back the delete and every insert made so far, so the movement table and the
            ' counter stay as they were before the call.
            transazione.Rollback()
            transazione = Nothing
            connessione.Close()
            connessione = Nothing
            sistema_magazzino = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function


    Private Function campi_obbligatori(ByVal obj As tabella_righe_fondi) As Boolean

        campi_obbligatori = False


    End Function

    ''' <summary>
    ''' Deletes every row of righe_fondi1 for the given year inside a transaction and returns True
    ''' after the commit. Only righe_fondi1 is touched; the magazzino movements pointing at these
    ''' rows are left as they are. On error the transaction is rolled back when it was started and
    ''' False is returned.
    ''' </summary>
    Public Function elimina_anno_esercizio(ByVal anno_esercizio As Integer) As Boolean
        elimina_anno_esercizio = False

        Dim transazione As OleDbTransaction
        transazione = Nothing
        Dim connessione As OleDbConnection = Nothing

        Try
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando_sql As New OleDbCommand


            comando_sql.Connection = connessione
            query = "DELETE FROM righe_fondi1 "
            query = query & " WHERE anno=@anno"

            ' Parameter added before CommandText is set; the order does not matter here because
            ' there is only one placeholder.
            aggiungi_parametro(comando_sql, "@anno", OleDbType.Integer, anno_esercizio)

            comando_sql.CommandText = query
            comando_sql.Transaction = transazione
            comando_sql.ExecuteNonQuery()
            transazione.Commit()
            comando_sql.Dispose()
            comando_sql = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            elimina_anno_esercizio = True

        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Close()
            elimina_anno_esercizio = False

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
    End Function
    ''' <summary>
    ''' Copies every row of the older righe_fondi table into righe_fondi1 one INSERT at a time and
    ''' returns True when the reader is exhausted. No transaction is used, so if an insert fails the
    ''' rows already copied stay in righe_fondi1 and a second run would insert them again. Declared
    ''' without a return type, it returns the Boolean it assigns as an Object.
    ''' </summary>
    Public Function crea_copia_tabella()
        crea_copia_tabella = False
        Dim connessione As OleDbConnection = Nothing
        Dim reader_sql As OleDbDataReader = Nothing
        Try
            query = " SELECT * FROM righe_fondi"

            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            Dim comando_sql As New OleDbCommand(query, connessione)
            reader_sql = comando_sql.ExecuteReader

            If reader_sql.HasRows Then

                While reader_sql.Read
                    ' Only the columns that crea_tabella_copia creates are filled; fkmag, fkimbf
                    ' and annataf, which other methods read, are left empty by this copy.
                    query = "INSERT INTO righe_fondi1 (idrighe,anno,data,numero,fk_prodotto,casse,qta,prezzo,fktestata,pag,ft,l1,fklottoe,dslottoe)VALUES(@idrighe,@anno,@data,@numero,@fk_prodotto,@casse,@qta,@prezzo,@fktestata,@pag,@ft,@l1,@fklottoe,@dslottoe)"

                    Dim comando_insert As New OleDbCommand
                    comando_insert.Connection = connessione
                    aggiungi_parametro(comando_insert, "@idrighe", OleDbType.Integer, reader_sql("idrighe"))
                    aggiungi_parametro(comando_insert, "@anno", OleDbType.Integer, reader_sql("anno"))
                    ' A missing or invalid date is stored as DBNull rather than failing the
                    ' insert; this parameter is added directly so it still keeps its position
                    ' among the others.
                    If IsDate(reader_sql("data")) Then
                        aggiungi_parametro(comando_insert, "@data", OleDbType.Date, reader_sql("data"))
                    Else
                        comando_insert.Parameters.AddWithValue("@data", System.DBNull.Value)
                    End If
                    ' Appending an empty string turns a NULL numero into an empty string, so the
                    ' VarChar parameter never receives DBNull.
                    aggiungi_parametro(comando_insert, "@numero", OleDbType.VarChar, reader_sql("numero") & "")
                    aggiungi_parametro(comando_insert, "@fk_prodotto", OleDbType.Integer, reader_sql("fk_prodotto"))
                    aggiungi_parametro(comando_insert, "@casse", OleDbType.Double, reader_sql("casse"))
                    aggiungi_parametro(comando_insert, "@qta", OleDbType.Double, reader_sql("qta"))
                    aggiungi_parametro(comando_insert, "@prezzo", OleDbType.Double, reader_sql("prezzo"))
                    aggiungi_parametro(comando_insert, "@fktestata", OleDbType.Integer, reader_sql("fktestata"))

                    aggiungi_parametro(comando_insert, "@pag", OleDbType.Boolean, reader_sql("pag"))
                    aggiungi_parametro(comando_insert, "@ft", OleDbType.Boolean, reader_sql("ft"))
                    aggiungi_parametro(comando_insert, "@l1", OleDbType.VarChar, reader_sql("l1") & "")
                    ' A row older than the fklottoe column holds NULL there and is copied with 0.
                    If IsNumeric(reader_sql("fklottoe")) Then
                        aggiungi_parametro(comando_insert, "@fklottoe", OleDbType.Integer, reader_sql("fklottoe"))
                    Else
                        aggiungi_parametro(comando_insert, "@fklottoe", OleDbType.Integer, 0)
                    End If
                    aggiungi_parametro(comando_insert, "@dslottoe", OleDbType.VarChar, reader_sql("dslottoe") & "")
                    comando_insert.CommandText = query
                    ' Runs on the connection that still has the source reader open; each insert is
                    ' committed on its own as it executes.
                    comando_insert.ExecuteNonQuery()
                End While
            End If
            reader_sql.Close()
            reader_sql = Nothing
            comando_sql = Nothing
            connessione.Close()
            connessione = Nothing
            crea_copia_tabella = True
        Catch ex As Exception
            If reader_sql IsNot Nothing Then reader_sql.Close()
            If connessione IsNot Nothing Then connessione.Close()
            MsgBox(ex.Message)
            crea_copia_tabella = False
        End Try
    End Function

    ''' <summary>
    ''' Creates the older righe_fondi table with Access DDL (YESNO columns for pag and ft). Any
    ''' error, for instance a table that already exists, is swallowed and reported only by the False
    ''' result.
    ''' </summary>
    Public Function crea_tabella() As Boolean

        Dim connessione As OleDbConnection
        crea_tabella = False

        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            ' This schema has no l1, fklottoe or dslottoe columns; crea_copia_tabella reads those
            ' columns from righe_fondi, so it needs a table that contains them.
            query = "CREATE TABLE righe_fondi (idrighe INTEGER ,anno INTEGER,data DATE,numero VARCHAR(50),fk_prodotto INTEGER,casse DOUBLE,qta DOUBLE,prezzo DOUBLE,fktestata INTEGER,pag YESNO,ft YESNO)"
            Dim comando_sql As New OleDbCommand(query, connessione)
            comando_sql.ExecuteNonQuery()
            comando_sql = Nothing
            connessione.Close()
            connessione = Nothing
            crea_tabella = True
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
            crea_tabella = False
        End Try
    End Function

    ''' <summary>
    ''' Creates righe_fondi1 and then also calls crea_tabella for righe_fondi. Errors from either
    ''' CREATE TABLE are swallowed.
    ''' </summary>
    Public Function crea_tabella_copia() As Boolean
        crea_tabella_copia = False
        Try
            ' Same columns as righe_fondi plus the letter (l1) and the lot id and description
            ' (fklottoe, dslottoe).
            query = "CREATE TABLE righe_fondi1 (idrighe INTEGER ,anno INTEGER,data DATE,numero VARCHAR(50),fk_prodotto INTEGER,casse DOUBLE,qta DOUBLE,prezzo DOUBLE,fktestata INTEGER,pag YESNO,ft YESNO,l1 VARCHAR(50),fklottoe INTEGER,dslottoe VARCHAR(250))"
            Dim connessione As New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando_sql As New OleDbCommand(query, connessione)
            comando_sql.ExecuteNonQuery()
            comando_sql = Nothing
            connessione.Close()
            connessione = Nothing
            crea_tabella_copia = True
        Catch ex As Exception
            crea_tabella_copia = False
        End Try
        ' crea_tabella is still called, but the value returned is the result of the CREATE TABLE above.
        crea_tabella()
    End Function
    ''' <summary>
    ''' Asks the user for confirmation and then deletes one row, identified by idrighe and anno,
    ''' together with its magazzino movements. Returns False if the user answers No, if an error
    ''' occurs, or before the commit; returns True only after both deletes are committed.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_righe_fondi) As Boolean
        elimina_record = False
        Dim risposta As Integer
        risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' Answering No returns before any connection is opened, so nothing is changed.
        If risposta = vbNo Then
            elimina_record = False

            Exit Function
        End If

        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing
        Try
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            ' Both deletes share this transaction, so a row is never removed while its movement
            ' stays, or the other way round.
            transazione = connessione.BeginTransaction
            Dim comando_sql As New OleDbCommand


            comando_sql.Connection = connessione
            query = "DELETE FROM righe_fondi1 "

            query = query & " WHERE idrighe=@idrighe AND anno=@anno"

            aggiungi_parametro(comando_sql, "@idrighe", OleDbType.Integer, obj.id_righe)
            aggiungi_parametro(comando_sql, "@anno", OleDbType.Integer, obj.anno)

            comando_sql.CommandText = query
            comando_sql.Transaction = transazione
            comando_sql.ExecuteNonQuery()

            'delete movimento
            Dim comando1 As New OleDbCommand
            comando1.Connection = connessione
            ' Matches the movement by fkrgfdpend and anno, the link that sistema_magazzino writes
            ' from id_righe.
            query = "DELETE FROM magazzino " & _
        " WHERE fkrgfdpend=" & obj.id_righe & " AND anno=" & obj.anno
            comando1.CommandText = query
            comando1.Transaction = transazione
            comando1.ExecuteNonQuery()

            ' Committed before the objects are disposed; if an error is raised before this line,
            ' the catch rolls back both deletes.
            transazione.Commit()
            comando_sql.Dispose()
            comando_sql = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            elimina_record = True

        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Close()
            elimina_record = False

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
    End Function
    ''' <summary>
    ''' Returns the rows of one header (obj.fktestata and obj.anno) in date order, with the
    ''' packaging description taken from imballi. Returns Nothing rather than an empty list when no
    ''' row matches, and also Nothing after showing an error, so callers must test for Nothing
    ''' before iterating.
    ''' </summary>
    Public Function elenco_record(ByVal obj As tabella_righe_fondi) As List(Of tabella_righe_fondi)
        elenco_record = Nothing

        Dim connessione As New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            ' The header id and year are concatenated into the SQL text, and the LEFT JOIN keeps
            ' rows without packaging, with dsimb NULL.
            query = "SELECT idrighe,anno,data,numero,fk_prodotto,casse,qta,prezzo,fktestata,pag,ft,l1,fklottoe,dslottoe,fkmag,fkimbf,imballi.descrizione_imballo AS dsimb,annataf FROM righe_fondi1 LEFT JOIN imballi ON imballi.id_imballo=righe_fondi1.fkimbf WHERE fktestata=" & obj.fktestata & " AND anno=" & obj.anno

            query = query & " ORDER BY data"
            Dim comando As New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query

            Dim reader_generico As OleDbDataReader
            reader_generico = comando.ExecuteReader


            ' The list is created only inside this branch, so with no rows the Nothing assigned at
            ' the start is returned.
            If reader_generico.HasRows Then

                Dim lista As New List(Of tabella_righe_fondi)
                While reader_generico.Read
                    Dim obj_te As New tabella_righe_fondi
                    With obj_te
                        .id_righe = reader_generico("idrighe")
                        .anno = reader_generico("anno")
                        .data_documento = reader_generico("data")
                        .numero_documento = reader_generico("numero").ToString
                        .fk_articolo = reader_generico("fk_prodotto")
                        .casse = reader_generico("casse")
                        .qta = reader_generico("qta")
                        .prezzo = reader_generico("prezzo")
                        .fktestata = reader_generico("fktestata")
                        .pagato = reader_generico("pag")
                        .fatturato = reader_generico("ft")
                        .lettera = reader_generico("l1").ToString
                        ' Rows that have NULL lot, warehouse or packaging ids get 0, so the
                        ' numeric properties are always filled.
                        If IsNumeric(reader_generico("fklottoe")) Then
                            .fk_lotto = reader_generico("fklottoe")
                        Else
                            .fk_lotto = 0
                        End If
                        .descrizione_lotto = reader_generico("dslottoe").ToString
                        If IsNumeric(reader_generico("fkmag")) Then
                            .fk_magazzino = reader_generico("fkmag")
                        Else
                            .fk_magazzino = 0
                        End If

                        If IsNumeric(reader_generico("fkimbf")) Then
                            .fk_imballo = reader_generico("fkimbf")
                        Else
                            .fk_imballo = 0
                        End If
                        .descrizione_imballo = reader_generico("dsimb").ToString
                        .annata = reader_generico("annataf").ToString
                    End With

                    lista.Add(obj_te)
                    obj_te = Nothing
                End While
                elenco_record = lista
            End If
            reader_generico.Close()
            reader_generico = Nothing
            comando.Dispose()
            comando = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

        Catch ex As Exception

            ' The error is shown first and Nothing is returned; the connection opened before the
            ' Try is closed here as well.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            elenco_record = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

        End Try
    End Function

    ''' <summary>
    ''' Returns rows dated between dal and al, both ends included, optionally limited to one letter,
    ''' in date order. For each row it loads the fund header through manager_tabella_testata_fondi
    ''' to build codice_fondo, so every row costs one more lookup with its own connection. Returns
    ''' Nothing when no row matches and, without any message, on error.
    ''' </summary>
    Public Function elenco_record_per_lettera(ByVal dal As Date, ByVal al As Date, ByVal obj As tabella_righe_fondi) As List(Of tabella_righe_fondi)
        elenco_record_per_lettera = Nothing
        Try
            ' Access date literals between # signs are read in month/day/year order, which is why
            ' both bounds are formatted as MM/dd/yyyy whatever the user's locale.
            query = "SELECT idrighe,anno,data,numero,fk_prodotto,casse,qta,prezzo,fktestata,pag,ft,l1 FROM righe_fondi1 WHERE data BETWEEN  #" & dal.ToString("MM/dd/yyyy") & "# AND #" & al.ToString("MM/dd/yyyy") & "#"
            Dim connessione As New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()

            Dim comando As New OleDbCommand
            ' An empty letter adds no filter, so rows with any letter in the date range are
            ' returned.
            If obj.lettera <> "" Then
                query = query & " AND l1=@l1"
                aggiungi_parametro(comando, "@l1", OleDbType.VarChar, obj.lettera)
            End If

            query = query & " ORDER BY data"
            comando.Connection = connessione
            comando.CommandText = query

            Dim reader_generico As OleDbDataReader
            reader_generico = comando.ExecuteReader


            If reader_generico.HasRows Then

                Dim lista As New List(Of tabella_righe_fondi)
                While reader_generico.Read
                    Dim obj_te As New tabella_righe_fondi
                    With obj_te
                        .id_righe = reader_generico("idrighe")
                        .anno = reader_generico("anno")
                        Dim obj_testata_fondo As New tabella_testata_fondi
                        obj_testata_fondo.idfondo = reader_generico("fktestata")
                        obj_testata_fondo.anno = reader_generico("anno")

                        ' The header is looked up by fktestata and this row's year; codice_fondo
                        ' joins the header counter and the party name with " - ".
                        Dim fondo_mg As New manager_tabella_testata_fondi(stringa_di_connesione)
                        obj_testata_fondo = fondo_mg.dettagli_record(obj_testata_fondo)

                        .codice_fondo = obj_testata_fondo.contatore & " - " & obj_testata_fondo.denominazione_soggetto

                        fondo_mg = Nothing
                        obj_testata_fondo = Nothing

                        .data_documento = reader_generico("data")
                        .numero_documento = reader_generico("numero").ToString
                        .fk_articolo = reader_generico("fk_prodotto")
                        .casse = reader_generico("casse")
                        .qta = reader_generico("qta")
                        .prezzo = reader_generico("prezzo")
                        .fktestata = reader_generico("fktestata")
                        .pagato = reader_generico("pag")
                        .fatturato = reader_generico("ft")
                        .lettera = reader_generico("l1").ToString
                    End With

                    lista.Add(obj_te)
                    obj_te = Nothing
                End While
                elenco_record_per_lettera = lista
            End If
            reader_generico.Close()
            reader_generico = Nothing

            comando.Dispose()
            comando = Nothing


            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

        Catch ex As Exception

            ' Any error gives Nothing with no message box, unlike the other list method.
            elenco_record_per_lettera = Nothing

        End Try
    End Function
    ''' <summary>
    ''' Issues the next value of the counter kept in indici under idindice 45: it reads the value,
    ''' adds one, stores the new value and returns it. Read and update run in one transaction, so an
    ''' error leaves the stored value unchanged and -1 is returned after a message box.
    ''' </summary>
    Public Function contatore_record(ByVal anno As Integer) As Integer


        Dim transazione As OleDbTransaction
        transazione = Nothing
        Dim connessione As OleDbConnection = Nothing
        Try
            contatore_record = -1
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            Dim comando_sql As New OleDbCommand
            query = "SELECT numeroindice FROM indici WHERE idindice=45"

            comando_sql.Connection = connessione
            comando_sql.CommandText = query
            comando_sql.Transaction = transazione
            Dim valore As Integer = comando_sql.ExecuteScalar
            ' Example: a stored 57 becomes 58, which is written back and returned to the caller.
            valore = valore + 1
            comando_sql.Dispose()
            comando_sql = Nothing
            Dim comando_aggiornamento As New OleDbCommand
            query = "UPDATE indici SET numeroindice=" & valore & " WHERE idindice=45"
            comando_aggiornamento.Connection = connessione
            comando_aggiornamento.CommandText = query
            comando_aggiornamento.Transaction = transazione
            comando_aggiornamento.ExecuteNonQuery()
            comando_aggiornamento.Dispose()
            comando_aggiornamento = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            ' Assigned only after the commit, so a caller never receives a number that was not
            ' stored.
            contatore_record = valore
        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            transazione = Nothing
            If connessione IsNot Nothing Then connessione.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            ' -1 marks failure; a valid counter value is always at least 1 after the increment.
            contatore_record = -1

        End Try
    End Function
End Class
