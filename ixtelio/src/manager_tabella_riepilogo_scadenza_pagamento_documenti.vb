Imports System.Data.OleDb
''' <summary>
''' Wraps the riepilogo_scadenza_pagamento_documenti table. Every public method opens a fresh OleDb
''' connection from the stored connection string, runs its statements, closes the connection and
''' returns a flag, number, record or list. Inserts, updates and deletes run inside a local
''' transaction that is committed on success and rolled back in the Catch. Most failures are shown
''' in a message box and turned into a False, Nothing or -1 result rather than rethrown, so callers
''' must check the return value.
''' </summary>
Public Class manager_tabella_riepilogo_scadenza_pagamento_documenti

    ''' <summary>
    ''' Scratch buffer for SQL text shared by all methods. Each method assigns it a fresh statement
    ''' before appending anything, so no text from an earlier call carries into the next one.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor and used to open a new connection in every method; the class
    ''' keeps no connection open between calls.
    ''' </summary>
    Private stringa_di_connesione As String
    ''' <summary>
    ''' Selects which rows elenco_record returns: unpaid rows (saldata False), paid rows (saldata
    ''' True), or the branch that does not filter on payment state.
    ''' </summary>
    Public Enum voci
        da_saldare
        saldati
        tutti
        ''' <summary>
        ''' Members given another member's value are aliases: scadenza and fatture equal tutti, and
        ''' voce_4 equals da_saldare. Select Case compares the underlying numbers, so passing an
        ''' alias to elenco_record lands in the same Case as the member it copies.
        ''' </summary>
        scadenza = tutti
        fatture = tutti
        voce_4 = da_saldare
    End Enum

    ''' <summary>
    ''' Returns the number of rows in the whole table, with no year or document filter.
    ''' </summary>
    Function conta_documenti() As Integer
        Dim conta As Integer = 0
        Dim Connection As OleDb.OleDbConnection
        Connection = New OleDb.OleDbConnection With {.ConnectionString = stringa_di_connesione}
        ' Open sits outside the Try, so a connection failure reaches the caller as an exception
        ' instead of a message box; most of the other methods use the same layout.
        Connection.Open()
        Try
            query = "SELECT COUNT(*) FROM riepilogo_scadenza_pagamento_documenti"
            Dim cmd As New OleDb.OleDbCommand()
            cmd.Connection = Connection
            cmd.CommandText = query

            ' COUNT(*) always yields one row, so ExecuteScalar returns a number even on an empty
            ' table (0), and CInt turns it into the Integer result.
            conta = CInt(cmd.ExecuteScalar())
            'render
            cmd.Dispose()
            cmd = Nothing

            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
        Catch ex As Exception
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            conta = 10
        End Try
        Return conta
    End Function

    ''' <summary>
    ''' Only stores the connection string. Nothing touches the database until a method is called, so
    ''' a bad string first shows up at the first Open.
    ''' </summary>
    Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Deletes every row whose anno equals the given year in one transaction. Returns True after
    ''' the commit, or False with a message if the delete fails. Zero matching rows is not a failure
    ''' and still returns True.
    ''' </summary>
    Function elimina_anno_esercizio(ByVal anno_esercizio As Integer) As Boolean
        Dim risultato As Boolean = False
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim Connection As OleDb.OleDbConnection
        Connection = New OleDb.OleDbConnection With {.ConnectionString = stringa_di_connesione}
        Connection.Open()


        Try
            ' BeginTransaction comes first because OleDb refuses to run a command on a connection
            ' with a pending local transaction unless the command is enlisted in it, which
            ' cmd.Transaction does below.
            transazione = Connection.BeginTransaction
            Dim cmd As New OleDb.OleDbCommand()
            cmd.Connection = Connection

            query = "DELETE FROM riepilogo_scadenza_pagamento_documenti "

            query += " WHERE anno=@anno"

            aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, anno_esercizio)

            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            transazione.Commit()
            'render
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = True
        Catch ex As Exception
            ' Rollback discards the delete, so the year is either fully removed or left untouched.
            transazione.Rollback()
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try

        Return risultato

    End Function

    ''' <summary>
    ''' Creates the table with a fixed column list and returns True on success. Any failure,
    ''' including the table already existing, returns False without a message.
    ''' </summary>
    Function crea_tabella() As Boolean
        Dim risultato As Boolean = False
        Dim Connection As OleDb.OleDbConnection = Nothing
        Try

            ' Column types use this SQL dialect's names: YESNO for the saldata flag, MEMO for the
            ' long causalepag text, DOUBLE for amounts, and DATETIME/DATE for scadenza and dtinc.
            query = "CREATE TABLE riepilogo_scadenza_pagamento_documenti (id_riepilogo INTEGER ,fk_testata INTEGER,fk_tipopag INTEGER,scadenza DATETIME,importo DOUBLE,anno INTEGER,saldata YESNO,commento VARCHAR(250),fksogg INTEGER,fkbanca INTEGER,entrate DOUBLE,uscite DOUBLE,causalepag MEMO,acconto DOUBLE,dtinc DATE,ftsdi VARCHAR(250))"

            ' Unlike the other methods, the connection is built and opened inside the Try, so a
            ' failure to connect is also reported as False.
            Connection = New OleDb.OleDbConnection With {.ConnectionString = stringa_di_connesione}
            Connection.Open()

            Dim query_struttura As New OleDb.OleDbCommand(query, Connection)
            query_struttura.ExecuteNonQuery()
            'render
            query_struttura = Nothing
            Connection.Close()
            Connection = Nothing

            risultato = True
        Catch ex As Exception
            ' Connection is Nothing when the failure happened while building it, for example on a
            ' malformed connection string, so it is only closed when it exists.
            If Connection IsNot Nothing Then
                Connection.Close()
                Connection.Dispose()
                Connection = Nothing
            End If
            risultato = False
        End Try

        Return risultato


    End Function

    ''' <summary>
    ''' Inserts one summary row and, in the same transaction, marks the listed magazzino movements
    ''' as paid by this row. Returns True only when everything has committed.
    ''' </summary>
    Function inserimento_record(ByVal obj As tabella_riepilogo_scadenza_pagamenti_documenti) As Boolean
        Dim risultato As Boolean = False
        ' -1 is the value contatore_record returns when it cannot hand out a new number. An id
        ' taken from a failed counter call is therefore refused before any connection is opened.
        If obj.id_riepilogo_scadenza = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            risultato = False
            Exit Function
        End If


        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim Connection As OleDb.OleDbConnection
        Connection = New OleDb.OleDbConnection() With {.ConnectionString = stringa_di_connesione}
        Connection.Open()

        Try
            transazione = Connection.BeginTransaction
            Dim cmd As New OleDb.OleDbCommand()
            cmd.Connection = Connection
            ' The 21 columns and the 21 placeholders are listed in the same order as the
            ' aggiungi_parametro calls below. OLE DB binds parameters by position, not by name, so
            ' reordering one list without the other writes values into the wrong columns.
            query = "INSERT INTO riepilogo_scadenza_pagamento_documenti (id_riepilogo,fk_testata,fk_tipopag,scadenza,importo,anno,saldata,commento,fksogg,fkbanca,entrate,uscite,causalepag,acconto,dtinc,ftsdi,posz1,fkcauspag,assn,fkrisorsa,modalitapag) VALUES (@id_riepilogo,@fk_testata,@fk_tipopag,@scadenza,@importo,@anno,@saldata,@commento,@fksogg,@fkbanca,@entrate,@uscite,@causalepag,@acconto,@dtinc,@ftsdi,@posz1,@fkcauspag,@assn,@fkrisorsa,@modalitapag)"

            ' verifica_id receives the open connection and transaction, so its lookup runs inside
            ' the same transaction. When it returns False the insert is abandoned with a message
            ' that the index is already present.
            If verifica_id("riepilogo_scadenza_pagamento_documenti", "id_riepilogo", "anno", obj.id_riepilogo_scadenza, obj.anno, Connection, transazione) = False Then
                MsgBox("Indice già inserito", MsgBoxStyle.Critical, "DrateZo")
                transazione = Nothing
                Connection.Close()
                Connection = Nothing
                risultato = False
                Exit Function
            End If

            aggiungi_parametro(cmd, "@id_riepilogo", OleDb.OleDbType.Integer, obj.id_riepilogo_scadenza)
            aggiungi_parametro(cmd, "@fk_testata", OleDb.OleDbType.Integer, obj.fk_testata)
            aggiungi_parametro(cmd, "@fk_tipopag", OleDb.OleDbType.Integer, obj.fk_idtipopagamento)
            aggiungi_parametro(cmd, "@scadenza", OleDb.OleDbType.Date, obj.scadenza)
            aggiungi_parametro(cmd, "@importo", OleDb.OleDbType.Double, obj.importo)
            aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, obj.anno)
            aggiungi_parametro(cmd, "@saldata", OleDb.OleDbType.Boolean, obj.saldata)
            ' Concatenating with an empty string turns a Nothing string into an empty one, so the
            ' column receives empty text rather than Null. The same pattern is used for every text
            ' value below.
            aggiungi_parametro(cmd, "@commento", OleDb.OleDbType.VarChar, obj.annotazione & "")
            aggiungi_parametro(cmd, "@fksogg", OleDb.OleDbType.Integer, obj.fk_soggetto)
            aggiungi_parametro(cmd, "@fkbanca", OleDb.OleDbType.Integer, obj.fkbanca)
            aggiungi_parametro(cmd, "@entrate", OleDb.OleDbType.Double, obj.entrate)
            aggiungi_parametro(cmd, "@uscite", OleDb.OleDbType.Double, obj.uscite)
            aggiungi_parametro(cmd, "@causalepag", OleDb.OleDbType.VarChar, obj.causale_pagamento & "")
            aggiungi_parametro(cmd, "@acconto", OleDb.OleDbType.Double, obj.acconto)

            ' When data_incasso is not a date, for example the Null read back from a row with no
            ' collection date, a Null is bound instead. AddWithValue still appends at this
            ' position, so the slot order is preserved.
            If IsDate(obj.data_incasso) Then
                aggiungi_parametro(cmd, "@dtinc", OleDb.OleDbType.Date, obj.data_incasso)
            Else
                cmd.Parameters.AddWithValue("@dtinc", DBNull.Value)
            End If

            aggiungi_parametro(cmd, "@ftsdi", OleDb.OleDbType.VarChar, obj.fattura_sdi & "")
            aggiungi_parametro(cmd, "@posz1", OleDb.OleDbType.LongVarChar, obj.posizione & "")
            aggiungi_parametro(cmd, "@fkcauspag", OleDb.OleDbType.Integer, obj.fk_causale_pagamento)
            aggiungi_parametro(cmd, "@assn", OleDb.OleDbType.VarChar, obj.assegno_numero & "")
            aggiungi_parametro(cmd, "@fkrisorsa", OleDb.OleDbType.Integer, obj.fkrisorsa)
            aggiungi_parametro(cmd, "@modalitapag", OleDb.OleDbType.VarChar, obj.modalita_pagamento & "")

            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()

            ' elenco_movimenti may be Nothing, in which case only the summary row is written.
            If Not IsNothing(obj.elenco_movimenti) Then
                For i As Integer = 0 To obj.elenco_movimenti.Count - 1 Step 1
                    ' Each movement is flagged pagato and pointed at this summary row through the
                    ' pair fkpagproduttori and annopagprod; elimina_record later resets exactly
                    ' the rows matching that pair. The values are written inline, so this
                    ' statement needs no parameters.
                    Dim str As String = "UPDATE magazzino SET pagato=true,fkpagproduttori=" & obj.id_riepilogo_scadenza & ",annopagprod=" & obj.anno & " WHERE id_magazzino=" & obj.elenco_movimenti(i).id_magazzino & " AND anno=" & obj.elenco_movimenti(i).anno
                    Dim cmd2 As New OleDb.OleDbCommand()
                    cmd2.CommandText = str
                    cmd2.Connection = Connection
                    ' Enlisting cmd2 in the transaction ties these updates to the insert: a
                    ' failure on any movement also rolls back the summary row.
                    cmd2.Transaction = transazione
                    cmd2.ExecuteNonQuery()
                Next
            End If

            ' A single commit makes the insert and all the movement updates visible together.
            transazione.Commit()
            'render
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = True
        Catch ex As Exception

            transazione.Rollback()
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try

        Return risultato

    End Function

    ''' <summary>
    ''' Rewrites every editable column of the row identified by id_riepilogo and anno. Those two
    ''' values only locate the row and are never changed. The affected-row count is not checked, so
    ''' the method returns True even when no row matched.
    ''' </summary>
    Function aggiornamento_record(ByVal obj As tabella_riepilogo_scadenza_pagamenti_documenti) As Boolean
        Dim risultato As Boolean = False
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim Connection As OleDb.OleDbConnection

        Connection = New OleDb.OleDbConnection() With {.ConnectionString = stringa_di_connesione}
        Connection.Open()


        Try
            transazione = Connection.BeginTransaction
            Dim cmd As New OleDb.OleDbCommand()
            cmd.Connection = Connection

            ' Placeholders appear in the SET list first and in the WHERE clause last, and the
            ' parameter calls below follow that same order.
            query = "UPDATE riepilogo_scadenza_pagamento_documenti SET fk_testata=@fk_testata,fk_tipopag=@fk_tipopag,scadenza=@scadenza,importo=@importo,saldata=@saldata,commento=@commento,fksogg=@fksogg,fkbanca=@fkbanca,entrate=@entrate,uscite=@uscite,causalepag=@causalepag,acconto=@acconto,dtinc=@dtinc,ftsdi=@ftsdi,posz1=@posz1,fkcauspag=@fkcauspag,assn=@assn,fkrisorsa=@fkrisorsa,modalitapag=@modalitapag WHERE id_riepilogo=@id_riepilogo AND anno=@anno"


            aggiungi_parametro(cmd, "@fk_testata", OleDb.OleDbType.Integer, obj.fk_testata)
            aggiungi_parametro(cmd, "@fk_tipopag", OleDb.OleDbType.Integer, obj.fk_idtipopagamento)
            aggiungi_parametro(cmd, "@scadenza", OleDb.OleDbType.Date, obj.scadenza)
            aggiungi_parametro(cmd, "@importo", OleDb.OleDbType.Double, obj.importo)

            aggiungi_parametro(cmd, "@saldata", OleDb.OleDbType.Boolean, obj.saldata)
            aggiungi_parametro(cmd, "@commento", OleDb.OleDbType.VarChar, obj.annotazione & "")
            aggiungi_parametro(cmd, "@fksogg", OleDb.OleDbType.Integer, obj.fk_soggetto)
            aggiungi_parametro(cmd, "@fkbanca", OleDb.OleDbType.Integer, obj.fkbanca)
            aggiungi_parametro(cmd, "@entrate", OleDb.OleDbType.Double, obj.entrate)
            aggiungi_parametro(cmd, "@uscite", OleDb.OleDbType.Double, obj.uscite)
            aggiungi_parametro(cmd, "@causalepag", OleDb.OleDbType.VarChar, obj.causale_pagamento & "")
            aggiungi_parametro(cmd, "@acconto", OleDb.OleDbType.Double, obj.acconto)

            If IsDate(obj.data_incasso) Then
                aggiungi_parametro(cmd, "@dtinc", OleDb.OleDbType.Date, obj.data_incasso)
            Else
                cmd.Parameters.AddWithValue("@dtinc", DBNull.Value)
            End If

            aggiungi_parametro(cmd, "@ftsdi", OleDb.OleDbType.VarChar, obj.fattura_sdi & "")
            aggiungi_parametro(cmd, "@posz1", OleDb.OleDbType.LongVarChar, obj.posizione & "")
            aggiungi_parametro(cmd, "@fkcauspag", OleDb.OleDbType.Integer, obj.fk_causale_pagamento)
            aggiungi_parametro(cmd, "@assn", OleDb.OleDbType.VarChar, obj.assegno_numero & "")
            aggiungi_parametro(cmd, "@fkrisorsa", OleDb.OleDbType.Integer, obj.fkrisorsa)
            aggiungi_parametro(cmd, "@modalitapag", OleDb.OleDbType.VarChar, obj.modalita_pagamento & "")


            ' The key parameters are added last because they fill the last two placeholders, in
            ' the WHERE clause. Moving them earlier would shift every value by two positions.
            aggiungi_parametro(cmd, "@id_riepilogo", OleDb.OleDbType.Integer, obj.id_riepilogo_scadenza)
            aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, obj.anno)

            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            transazione.Commit()
            'render
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = True
        Catch ex As Exception
            transazione.Rollback()
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return risultato

    End Function

    ''' <summary>
    ''' Copies payment type, bank and posz1 onto every row belonging to one document (fk_testata
    ''' plus anno), so one header-level change reaches all of its due dates at once. The other
    ''' fields of obj are ignored.
    ''' </summary>
    Function aggiornamento_record_da_testata(ByVal obj As tabella_riepilogo_scadenza_pagamenti_documenti) As Boolean
        Dim risultato As Boolean = False
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim Connection As OleDb.OleDbConnection
        Connection = New OleDb.OleDbConnection() With {.ConnectionString = stringa_di_connesione}
        Connection.Open()

        Try
            transazione = Connection.BeginTransaction
            Dim cmd As New OleDb.OleDbCommand()
            cmd.Connection = Connection

            ' The WHERE clause filters by document, not by id_riepilogo, so zero, one or many rows
            ' can change.
            query = "UPDATE riepilogo_scadenza_pagamento_documenti SET fk_tipopag=@fk_tipopag,fkbanca=@fkbanca,posz1=@posz1 WHERE fk_testata=@fk_testata AND anno=@anno"

            aggiungi_parametro(cmd, "@fk_tipopag", OleDb.OleDbType.Integer, obj.fk_idtipopagamento)
            aggiungi_parametro(cmd, "@fkbanca", OleDb.OleDbType.Integer, obj.fkbanca)
            aggiungi_parametro(cmd, "@posz1", OleDb.OleDbType.LongVarChar, obj.posizione & "")

            aggiungi_parametro(cmd, "@fk_testata", OleDb.OleDbType.Integer, obj.fk_testata)
            aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, obj.anno)

            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            transazione.Commit()
            'render
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = True
        Catch ex As Exception
            transazione.Rollback()
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return risultato

    End Function

    ''' <summary>
    ''' Updates only the collection date of one row. Passing a value that is not a date clears the
    ''' column to Null through the DBNull branch.
    ''' </summary>
    Function aggiornamento_record_data_incasso(ByVal obj As tabella_riepilogo_scadenza_pagamenti_documenti) As Boolean
        Dim risultato As Boolean = False
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim Connection As OleDb.OleDbConnection
        Connection = New OleDb.OleDbConnection() With {.ConnectionString = stringa_di_connesione}
        Connection.Open()


        Try
            transazione = Connection.BeginTransaction
            Dim cmd As New OleDb.OleDbCommand()
            cmd.Connection = Connection

            ' dtinc comes first in the text, so its parameter must be added before the two key
            ' parameters.
            query = "UPDATE riepilogo_scadenza_pagamento_documenti SET dtinc=@dtinc WHERE id_riepilogo=@id_riepilogo AND anno=@anno"

            If IsDate(obj.data_incasso) Then
                aggiungi_parametro(cmd, "@dtinc", OleDb.OleDbType.Date, obj.data_incasso)
            Else
                cmd.Parameters.AddWithValue("@dtinc", DBNull.Value)
            End If

            aggiungi_parametro(cmd, "@id_riepilogo", OleDb.OleDbType.Integer, obj.id_riepilogo_scadenza)
            aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, obj.anno)

            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            transazione.Commit()
            'render
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = True
        Catch ex As Exception
            transazione.Rollback()
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return risultato

    End Function


    ''' <summary>
    ''' Changes only the bank of one row identified by id_riepilogo and anno, leaving amounts and
    ''' paid state as they are.
    ''' </summary>
    Function aggiornamento_record_banca(ByVal obj As tabella_riepilogo_scadenza_pagamenti_documenti) As Boolean
        Dim risultato As Boolean = False
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim Connection As OleDb.OleDbConnection
        Connection = New OleDb.OleDbConnection() With {.ConnectionString = stringa_di_connesione}
        Connection.Open()

        Try
            transazione = Connection.BeginTransaction
            Dim cmd As New OleDb.OleDbCommand()
            cmd.Connection = Connection

            query = "UPDATE riepilogo_scadenza_pagamento_documenti SET fkbanca=@fkbanca WHERE id_riepilogo=@id_riepilogo AND anno=@anno"

            aggiungi_parametro(cmd, "@fkbanca", OleDb.OleDbType.Integer, obj.fkbanca)

            aggiungi_parametro(cmd, "@id_riepilogo", OleDb.OleDbType.Integer, obj.id_riepilogo_scadenza)
            aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, obj.anno)


            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            transazione.Commit()
            'render
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = True
        Catch ex As Exception
            transazione.Rollback()
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return risultato
    End Function

    ''' <summary>
    ''' Adjusts totaledasaldare on the document header in testata_documenti by one instalment's
    ''' amount. The amount is subtracted when the instalment is marked paid and added when it is
    ''' not. Example: entrate 100 with saldata True turns a total of 300 into 200; the same call
    ''' with saldata False turns it into 400.
    ''' </summary>
    Function aggiornamento_totale_dovuto_in_testata_documenti(ByVal obj As tabella_riepilogo_scadenza_pagamenti_documenti) As Boolean
        Dim risultato As Boolean = False
        ' With no amount there is nothing to add to or take from the document's total.
        If obj.entrate = 0 AndAlso obj.uscite = 0 Then Return True

        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim Connection As OleDb.OleDbConnection
        Connection = New OleDb.OleDbConnection() With {.ConnectionString = stringa_di_connesione}
        Connection.Open()

        Try
            transazione = Connection.BeginTransaction
            Dim cmd As New OleDb.OleDbCommand()
            cmd.Connection = Connection
            Dim str_importo_entrate As String
            Dim str_importo_uscite As String

            ' Only a non-zero entrate produces the statement built here. The early Return above
            ' guarantees that at least one of the two branches assigns query.
            If obj.entrate <> 0 Then
                ' The amount is inlined as an SQL literal, and Double.ToString follows the current
                ' culture. Under a comma decimal separator, 12.5 prints as 12,5, and Replace turns
                ' it into 12.5 so the SQL reads it as a number.
                str_importo_entrate = Replace(Convert.ToString(obj.entrate.ToString), ",", ".")
                If obj.saldata Then
                    query = "UPDATE testata_documenti SET totaledasaldare=totaledasaldare-" & str_importo_entrate & " WHERE id_testata=@id_testata AND anno=@anno"
                Else
                    query = "UPDATE testata_documenti SET totaledasaldare=totaledasaldare+" & str_importo_entrate & " WHERE id_testata=@id_testata AND anno=@anno"
                End If
            End If

            ' uscite is handled the same way, subtracting when paid and adding when not, with the
            ' same comma-to-point conversion.
            If obj.uscite <> 0 Then
                str_importo_uscite = Replace(Convert.ToString(obj.uscite.ToString), ",", ".")
                If obj.saldata Then
                    query = "UPDATE testata_documenti SET totaledasaldare=totaledasaldare-" & str_importo_uscite & " WHERE id_testata=@id_testata AND anno=@anno"
                Else
                    query = "UPDATE testata_documenti SET totaledasaldare=totaledasaldare+" & str_importo_uscite & " WHERE id_testata=@id_testata AND anno=@anno"
                End If
            End If

            ' Only the header key is parameterised. The amount is already part of the text, so
            ' these are the only two placeholders.
            aggiungi_parametro(cmd, "@id_testata", OleDb.OleDbType.Integer, obj.fk_testata)
            aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, obj.anno)


            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            transazione.Commit()
            'render
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = True
        Catch ex As Exception
            transazione.Rollback()
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return risultato
    End Function

    ''' <summary>
    ''' Asks for confirmation first. On No it returns False without opening a connection. On Yes it
    ''' deletes the row and releases the magazzino movements linked to it, both in one transaction.
    ''' </summary>
    Function elimina_record(ByVal obj As tabella_riepilogo_scadenza_pagamenti_documenti) As Boolean
        Dim risultato As Boolean = False

        Dim risposta As Integer
        Dim Connection As OleDb.OleDbConnection
        risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If risposta = vbYes Then
            Dim transazione As OleDb.OleDbTransaction = Nothing
            Connection = New OleDb.OleDbConnection() With {.ConnectionString = stringa_di_connesione}
            Connection.Open()

            Try
                transazione = Connection.BeginTransaction
                Dim cmd As New OleDb.OleDbCommand()
                cmd.Connection = Connection

                query = "DELETE FROM riepilogo_scadenza_pagamento_documenti  WHERE id_riepilogo=@id_riepilogo AND anno=@anno"

                aggiungi_parametro(cmd, "@id_riepilogo", OleDb.OleDbType.Integer, obj.id_riepilogo_scadenza)
                aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, obj.anno)


                cmd.CommandText = query
                cmd.Transaction = transazione
                cmd.ExecuteNonQuery()
                ' Undoes what inserimento_record set on magazzino: every movement whose
                ' fkpagproduttori and annopagprod point at this row goes back to unpaid, with both
                ' links set to 0. Because this runs after the delete in the same transaction, a
                ' failure here also restores the deleted row.
                Dim str As String = "UPDATE magazzino SET pagato=False,fkpagproduttori=0,annopagprod=0 WHERE fkpagproduttori=" & obj.id_riepilogo_scadenza & " AND annopagprod=" & obj.anno
                Dim cmd2 As New OleDb.OleDbCommand()
                cmd2.CommandText = str
                cmd2.Connection = Connection
                cmd2.Transaction = transazione
                cmd2.ExecuteNonQuery()

                transazione.Commit()
                'render
                cmd.Dispose()
                cmd = Nothing
                transazione.Dispose()
                transazione = Nothing
                Connection.Close()
                Connection.Dispose()
                Connection = Nothing
                risultato = True
            Catch ex As Exception
                transazione.Rollback()
                Connection.Close()
                Connection.Dispose()
                Connection = Nothing
                risultato = False
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
            End Try

        Else
            risultato = False
        End If


        Return risultato
    End Function

    ''' <summary>
    ''' Deletes every instalment of one document (fk_testata plus anno). Unlike elimina_record, it
    ''' asks no confirmation and does not touch magazzino.
    ''' </summary>
    Function elimina_record_per_documento(ByVal obj As tabella_riepilogo_scadenza_pagamenti_documenti) As Boolean
        Dim risultato As Boolean = False

        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim Connection As OleDb.OleDbConnection
        Connection = New OleDb.OleDbConnection() With {.ConnectionString = stringa_di_connesione}
        Connection.Open()

        Try
            transazione = Connection.BeginTransaction
            Dim cmd As New OleDb.OleDbCommand()
            cmd.Connection = Connection

            query = "DELETE FROM riepilogo_scadenza_pagamento_documenti  WHERE fk_testata=@fk_testata AND anno=@anno"

            aggiungi_parametro(cmd, "@fk_testata", OleDb.OleDbType.Integer, obj.fk_testata)
            aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, obj.anno)


            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            transazione.Commit()
            'render
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = True
        Catch ex As Exception
            transazione.Rollback()
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return risultato
    End Function

    ''' <summary>
    ''' Returns the instalments matching the filters in obj, narrowed by tipo and by the range dal
    ''' to al. Each filter field applies only when it is positive or non-empty; zero and empty mean
    ''' no filter. Returns Nothing both when no row matches and when the query fails, so callers
    ''' must test for Nothing rather than for an empty list.
    ''' </summary>
    Function elenco_record(ByVal dal As String, ByVal al As String, ByVal obj As tabella_riepilogo_scadenza_pagamenti_documenti, ByVal tipo As manager_tabella_riepilogo_scadenza_pagamento_documenti.voci, ByVal attiva_inversione_valori_negativi As Boolean) As Generic.List(Of tabella_riepilogo_scadenza_pagamenti_documenti)
        Dim risultato As Generic.List(Of tabella_riepilogo_scadenza_pagamenti_documenti) = Nothing
        Dim Connection As OleDb.OleDbConnection

        Connection = New OleDb.OleDbConnection() With {.ConnectionString = stringa_di_connesione}
        Connection.Open()

        Try

            ' The base query left-joins the summary table to its lookup tables, so rows with a
            ' missing payment type, subject, bank, document header, cause or resource still
            ' appear, with Null descriptions. The document header t1 is matched on both id and
            ' year.
            query = "SELECT id_riepilogo,fk_testata,fk_tipopag,tipi_pagamenti.descrizione_pagamento AS ds_pag,scadenza,importo,riepilogo_scadenza_pagamento_documenti.anno AS an1,saldata,commento,fksogg,anagrafica.denominazione AS dnanag,fkbanca,banca.descrizione_banca AS dsbanca,entrate,uscite,causalepag,acconto,dtinc,ftsdi,posz1,t1.numero_documento AS ndc,t1.data_documento AS dtdt,t1.lettera AS lt,tipi_documenti.descrizione_documento AS dsdc,fkcauspag,causali_pagamento.descrizione_causale AS dscspg,assn,fkrisorsa,risorsa.dsrisorsa AS riso,modalitapag FROM ((((((riepilogo_scadenza_pagamento_documenti  LEFT JOIN tipi_pagamenti ON riepilogo_scadenza_pagamento_documenti.fk_tipopag=tipi_pagamenti.id_pagamento) LEFT JOIN anagrafica ON riepilogo_scadenza_pagamento_documenti.fksogg=anagrafica.id_anagrafica) LEFT JOIN banca ON riepilogo_scadenza_pagamento_documenti.fkbanca=banca.id_banca) LEFT JOIN testata_documenti AS t1 ON t1.id_testata=riepilogo_scadenza_pagamento_documenti.fk_testata AND t1.anno=riepilogo_scadenza_pagamento_documenti.anno) LEFT JOIN tipi_documenti ON t1.fk_tipodocumento=tipi_documenti.id_tipodoc) LEFT JOIN causali_pagamento ON riepilogo_scadenza_pagamento_documenti.fkcauspag=causali_pagamento.idcausale) LEFT JOIN risorsa ON risorsa.idrisorsa=riepilogo_scadenza_pagamento_documenti.fkrisorsa"

            ' Parameters are appended to this command while the text is built, so each
            ' placeholder's position in the text matches the order of the aggiungi_parametro
            ' calls. Values written inline (year, document type and number, dates) take no slot
            ' and do not disturb that order.
            Dim cmd As New OleDb.OleDbCommand()

            ' The da_saldare and saldati branches differ only in the saldata value they bind. Both
            ' apply the same optional filters, including the scadenza range.
            Select Case tipo
                Case voci.da_saldare
                    query &= " WHERE saldata=@saldata"
                    aggiungi_parametro(cmd, "@saldata", OleDb.OleDbType.Boolean, False)
                    If obj.fk_testata > 0 Then
                        query &= " AND fk_testata=@fk_testata "
                        aggiungi_parametro(cmd, "@fk_testata", OleDb.OleDbType.Integer, obj.fk_testata)
                    End If

                    If obj.anno > 0 Then
                        ' The year is qualified with the table name, and selected as an1, because
                        ' the joined header t1 also has an anno column; an unqualified name would
                        ' be ambiguous.
                        query &= " AND riepilogo_scadenza_pagamento_documenti.anno=" & obj.anno
                    End If


                    If obj.fk_soggetto > 0 Then
                        query &= " AND fksogg=@fksogg"
                        aggiungi_parametro(cmd, "@fksogg", OleDb.OleDbType.Integer, obj.fk_soggetto)
                    End If

                    If obj.fkbanca > 0 Then
                        query &= " AND fkbanca=@fkbanca"
                        aggiungi_parametro(cmd, "@fkbanca", OleDb.OleDbType.Integer, obj.fkbanca)
                    End If

                    If obj.fk_idtipopagamento > 0 Then
                        query &= " AND fk_tipopag=@fk_tipopag"
                        aggiungi_parametro(cmd, "@fk_tipopag", OleDb.OleDbType.Integer, obj.fk_idtipopagamento)
                    End If

                    If obj.fk_causale_pagamento > 0 Then
                        query &= " AND fkcauspag=@fkcauspag"
                        aggiungi_parametro(cmd, "@fkcauspag", OleDb.OleDbType.Integer, obj.fk_causale_pagamento)
                    End If

                    If Not obj.assegno_numero = "" Then
                        query &= " AND assn=@assn"
                        aggiungi_parametro(cmd, "@assn", OleDb.OleDbType.VarChar, obj.assegno_numero & "")
                    End If

                    If obj.fkrisorsa > 0 Then
                        query &= " AND fkrisorsa=@fkrisorsa"
                        aggiungi_parametro(cmd, "@fkrisorsa", OleDb.OleDbType.Integer, obj.fkrisorsa)
                    End If

                    If Not obj.modalita_pagamento = "" Then
                        query &= " AND modalitapag=@modalitapag"
                        aggiungi_parametro(cmd, "@modalitapag", OleDb.OleDbType.VarChar, obj.modalita_pagamento & "")
                    End If

                    Dim start_date As Date
                    Dim end_date As Date

                    ' Both dal and al must parse as dates for the range to apply. If either one is
                    ' empty or invalid, this branch adds no date filter.
                    If IsDate(dal) And IsDate(al) Then
                        start_date = CDate(dal)
                        end_date = CDate(al)
                        ' Dates are inlined between # marks in month/day/year order, the form this
                        ' SQL reads regardless of the machine's locale; day 5 of month 3 is
                        ' written 03/05, not 05/03. BETWEEN includes both ends.
                        query &= " AND scadenza BETWEEN  #" & start_date.ToString("MM/dd/yyyy") & "# AND #" & end_date.ToString("MM/dd/yyyy") & "#"
                    End If

                    ' Document type and number filter on the joined header t1. Rows with no
                    ' matching header have Null there and never match these conditions.
                    If obj.fk_tipodocumento > 0 Then
                        query &= " AND t1.fk_tipodocumento=" & obj.fk_tipodocumento
                    End If

                    If obj.numero_documento > 0 Then
                        query &= " AND t1.numero_documento=" & obj.numero_documento
                    End If

                    If Not obj.lettera_documento = "" Then
                        query &= " AND t1.lettera=@lettera"
                        aggiungi_parametro(cmd, "@lettera", OleDb.OleDbType.VarChar, obj.lettera_documento & "")
                    End If

                Case voci.saldati

                    query &= " WHERE saldata=@saldata"
                    aggiungi_parametro(cmd, "@saldata", OleDb.OleDbType.Boolean, True)
                    If obj.fk_testata > 0 Then
                        query &= " AND fk_testata=@fk_testata "
                        aggiungi_parametro(cmd, "@fk_testata", OleDb.OleDbType.Integer, obj.fk_testata)
                    End If

                    If obj.anno > 0 Then
                        query &= " AND riepilogo_scadenza_pagamento_documenti.anno=" & obj.anno
                    End If

                    If obj.fk_soggetto > 0 Then
                        query &= " AND fksogg=@fksogg"
                        aggiungi_parametro(cmd, "@fksogg", OleDb.OleDbType.Integer, obj.fk_soggetto)
                    End If

                    If obj.fkbanca > 0 Then
                        query &= " AND fkbanca=@fkbanca"
                        aggiungi_parametro(cmd, "@fkbanca", OleDb.OleDbType.Integer, obj.fkbanca)
                    End If


                    If obj.fk_idtipopagamento > 0 Then
                        query &= " AND fk_tipopag=@fk_tipopag"
                        aggiungi_parametro(cmd, "@fk_tipopag", OleDb.OleDbType.Integer, obj.fk_idtipopagamento)
                    End If

                    If obj.fk_causale_pagamento > 0 Then
                        query &= " AND fkcauspag=@fkcauspag"
                        aggiungi_parametro(cmd, "@fkcauspag", OleDb.OleDbType.Integer, obj.fk_causale_pagamento)
                    End If

                    If Not obj.assegno_numero = "" Then
                        query &= " AND assn=@assn"
                        aggiungi_parametro(cmd, "@assn", OleDb.OleDbType.VarChar, obj.assegno_numero & "")
                    End If

                    If obj.fkrisorsa > 0 Then
                        query &= " AND fkrisorsa=@fkrisorsa"
                        aggiungi_parametro(cmd, "@fkrisorsa", OleDb.OleDbType.Integer, obj.fkrisorsa)
                    End If

                    If Not obj.modalita_pagamento = "" Then
                        query &= " AND modalitapag=@modalitapag"
                        aggiungi_parametro(cmd, "@modalitapag", OleDb.OleDbType.VarChar, obj.modalita_pagamento & "")
                    End If

                    Dim start_date As Date
                    Dim end_date As Date

                    If IsDate(dal) And IsDate(al) Then
                        start_date = CDate(dal)
                        end_date = CDate(al)

                        query &= " AND scadenza BETWEEN  #" & start_date.ToString("MM/dd/yyyy") & "# AND #" & end_date.ToString("MM/dd/yyyy") & "#"
                    End If

                    If obj.fk_tipodocumento > 0 Then
                        query &= " AND t1.fk_tipodocumento=" & obj.fk_tipodocumento
                    End If

                    If obj.numero_documento > 0 Then
                        query &= " AND t1.numero_documento=" & obj.numero_documento
                    End If

                    If Not obj.lettera_documento = "" Then
                        query &= " AND t1.lettera=@lettera"
                        aggiungi_parametro(cmd, "@lettera", OleDb.OleDbType.VarChar, obj.lettera_documento & "")
                    End If

                ' This branch ignores saldata. With a valid range it filters by scadenza, or by
                ' dtinc when cerca_per_data_incasso is set, and then applies the same optional
                ' filters as the other branches.
                Case voci.tutti

                    Dim start_date As Date
                    Dim end_date As Date

                    If IsDate(dal) And IsDate(al) Then

                        start_date = CDate(dal)
                        end_date = CDate(al)

                        If Not obj.cerca_per_data_incasso Then
                            query &= " WHERE scadenza BETWEEN  #" & start_date.ToString("MM/dd/yyyy") & "# AND #" & end_date.ToString("MM/dd/yyyy") & "#"
                        Else
                            query &= " WHERE dtinc BETWEEN  #" & start_date.ToString("MM/dd/yyyy") & "# AND #" & end_date.ToString("MM/dd/yyyy") & "#"
                        End If

                        If obj.fk_testata > 0 Then
                            query &= " AND fk_testata=@fk_testata "
                            aggiungi_parametro(cmd, "@fk_testata", OleDb.OleDbType.Integer, obj.fk_testata)
                        End If

                        If obj.anno > 0 Then
                            query &= " AND riepilogo_scadenza_pagamento_documenti.anno=" & obj.anno
                        End If


                        If obj.fk_soggetto > 0 Then
                            query &= " AND fksogg=@fksogg"
                            aggiungi_parametro(cmd, "@fksogg", OleDb.OleDbType.Integer, obj.fk_soggetto)
                        End If

                        If obj.fkbanca > 0 Then
                            query &= " AND fkbanca=@fkbanca"
                            aggiungi_parametro(cmd, "@fkbanca", OleDb.OleDbType.Integer, obj.fkbanca)
                        End If

                        If obj.fk_idtipopagamento > 0 Then
                            query &= " AND fk_tipopag=@fk_tipopag"
                            aggiungi_parametro(cmd, "@fk_tipopag", OleDb.OleDbType.Integer, obj.fk_idtipopagamento)
                        End If

                        If obj.fk_causale_pagamento > 0 Then
                            query &= " AND fkcauspag=@fkcauspag"
                            aggiungi_parametro(cmd, "@fkcauspag", OleDb.OleDbType.Integer, obj.fk_causale_pagamento)
                        End If


                        If Not obj.assegno_numero = "" Then
                            query &= " AND assn=@assn"
                            aggiungi_parametro(cmd, "@assn", OleDb.OleDbType.VarChar, obj.assegno_numero & "")
                        End If

                        If obj.fkrisorsa > 0 Then
                            query &= " AND fkrisorsa=@fkrisorsa"
                            aggiungi_parametro(cmd, "@fkrisorsa", OleDb.OleDbType.Integer, obj.fkrisorsa)
                        End If

                        If Not obj.modalita_pagamento = "" Then
                            query &= " AND modalitapag=@modalitapag"
                            aggiungi_parametro(cmd, "@modalitapag", OleDb.OleDbType.VarChar, obj.modalita_pagamento & "")
                        End If

                        If obj.fk_tipodocumento > 0 Then
                            query &= " AND t1.fk_tipodocumento=" & obj.fk_tipodocumento
                        End If

                        If obj.numero_documento > 0 Then
                            query &= " AND t1.numero_documento=" & obj.numero_documento
                        End If

                        If Not obj.lettera_documento = "" Then
                            query &= " AND t1.lettera=@lettera"
                            aggiungi_parametro(cmd, "@lettera", OleDb.OleDbType.VarChar, obj.lettera_documento & "")
                        End If

                    Else

                        ' Without a full date range only two shapes are possible: a single
                        ' document, when both anno and fk_testata are positive, or otherwise a
                        ' single subject. Every other filter in obj is ignored, and with neither
                        ' set the query has no WHERE at all.
                        If obj.anno > 0 And obj.fk_testata > 0 Then
                            query &= " WHERE fk_testata=@fk_testata AND riepilogo_scadenza_pagamento_documenti.anno=@riepilogo_scadenza_pagamento_documenti.anno"
                            aggiungi_parametro(cmd, "@fk_testata", OleDb.OleDbType.Integer, obj.fk_testata)
                            aggiungi_parametro(cmd, "@riepilogo_scadenza_pagamento_documenti.anno", OleDb.OleDbType.Integer, obj.anno)
                        Else
                            If obj.fk_soggetto > 0 Then
                                query &= " WHERE fksogg=@fksogg"
                                aggiungi_parametro(cmd, "@fksogg", OleDb.OleDbType.Integer, obj.fk_soggetto)
                            End If
                        End If


                    End If

            End Select

            ' solo_entrate keeps rows with uscite equal to 0. Besides its range, the BETWEEN also
            ' rejects rows where entrate is Null, since a comparison with Null is never true. The
            ' WHERE test decides whether to start or extend the clause; for example, tutti with no
            ' dates and no subject has no WHERE yet, so this adds one.
            If obj.solo_entrate Then
                query &= If(query.Contains(" WHERE "), " AND", " WHERE") & " entrate BETWEEN -100000000000000000000 AND 100000000000000000000 AND uscite=0"
            End If
            ' This is the mirror filter for uscite. Setting both flags at once keeps only rows
            ' where both amounts are 0.
            If obj.solo_uscite Then
                query &= If(query.Contains(" WHERE "), " AND", " WHERE") & " uscite BETWEEN -100000000000000000000 AND 100000000000000000000 AND entrate=0"
            End If


            ' Ordering is appended last, after every WHERE fragment, by collection date or by due
            ' date.
            If obj.ordina_per_dataincasso Then
                query &= " ORDER BY dtinc"
            Else
                query &= " ORDER BY scadenza"
            End If


            cmd.Connection = Connection
            cmd.CommandText = query
            Dim reader As OleDb.OleDbDataReader
            reader = cmd.ExecuteReader
            ' With no rows the method skips the loop and leaves risultato as Nothing rather than
            ' an empty list.
            If reader.HasRows Then
                risultato = New Generic.List(Of tabella_riepilogo_scadenza_pagamenti_documenti)
                Do While reader.Read
                    Dim item As New tabella_riepilogo_scadenza_pagamenti_documenti
                    With item
                        ' Key fields, scadenza, dtinc, importo and saldata are copied as read,
                        ' Null included. The write methods test data_incasso with IsDate and bind
                        ' Null when it is not a date.
                        .id_riepilogo_scadenza = reader("id_riepilogo")
                        .fk_testata = reader("fk_testata")
                        .descrizione_tipo_pagamento = reader("ds_pag").ToString
                        .scadenza = reader("scadenza")
                        .data_incasso = reader("dtinc")
                        .importo = reader("importo")
                        .anno = reader("an1")
                        .saldata = reader("saldata")
                        .annotazione = reader("commento").ToString

                        ' Lookup keys may be Null in the table. IsNumeric of a Null is False, so a
                        ' missing key becomes 0, the same value the filters treat as not set.
                        If IsNumeric(reader("fk_tipopag")) Then
                            .fk_idtipopagamento = reader("fk_tipopag")
                        Else
                            .fk_idtipopagamento = 0
                        End If

                        If IsNumeric(reader("fksogg")) Then
                            .fk_soggetto = reader("fksogg")
                        Else
                            .fk_soggetto = 0
                        End If
                        .soggetto = reader("dnanag").ToString

                        If IsNumeric(reader("fkbanca")) Then
                            .fkbanca = reader("fkbanca")
                        Else
                            .fkbanca = 0
                        End If
                        .descrizione_banca = reader("dsbanca").ToString

                        If IsNumeric(reader("entrate")) Then
                            .entrate = reader("entrate")
                            ' entrate_reali and uscite_reali keep the stored signed amounts, while
                            ' entrate and uscite may be swapped by the inversion below.
                            .entrate_reali = reader("entrate")
                        Else
                            .entrate = 0.0
                            .entrate_reali = 0.0
                        End If

                        If IsNumeric(reader("uscite")) Then
                            .uscite = reader("uscite")
                            .uscite_reali = reader("uscite")
                        Else
                            .uscite = 0.0
                            .uscite_reali = 0.0
                        End If

                        ' With inversion on, a negative amount is moved to the opposite column as
                        ' a positive one. Example: entrate -50 with uscite 0 becomes entrate 0 and
                        ' uscite 50, while the _reali fields still hold -50 and 0.
                        If attiva_inversione_valori_negativi Then
                            If .entrate < 0 Then
                                .entrate *= -1
                                .uscite = .entrate
                                .entrate = 0
                            End If
                            If .uscite < 0 Then
                                .uscite *= -1
                                .entrate = .uscite
                                .uscite = 0
                            End If
                        End If
                        .causale_pagamento = reader("causalepag").ToString
                        If IsNumeric(reader("acconto")) Then
                            .acconto = reader("acconto")
                        Else
                            .acconto = 0
                        End If


                        .fattura_sdi = reader("ftsdi").ToString

                        .posizione = reader("posz1").ToString
                        ' A row with no matching header gives a Null dtdt, so data_documento falls
                        ' back to DateTime.MinValue and numero_documento falls back to 0.
                        If IsDate(reader("dtdt")) Then
                            .data_documento = CDate(reader("dtdt"))
                        Else
                            .data_documento = System.DateTime.MinValue
                        End If

                        If IsNumeric(reader("ndc")) Then
                            .numero_documento = reader("ndc")
                        Else
                            .numero_documento = 0
                        End If

                        .lettera_documento = reader("lt").ToString
                        .dstipodoc = reader("dsdc").ToString

                        If IsNumeric(reader("fkcauspag")) Then
                            .fk_causale_pagamento = reader("fkcauspag")
                        Else
                            .fk_causale_pagamento = 0
                        End If

                        .descrizione_causale_pagamento = reader("dscspg").ToString

                        ' When a payment cause is linked, its description replaces the free
                        ' causalepag text, and a non-empty assn is appended on a new line after
                        ' N.°. Example: cause description D with assn 123 shows as D, a line
                        ' break, then N.° 123.
                        If .fk_causale_pagamento > 0 Then
                            .causale_pagamento = .descrizione_causale_pagamento
                            If Not reader("assn").ToString = "" Then
                                .causale_pagamento &= vbNewLine & "N.° " & reader("assn").ToString
                            End If
                        End If

                        If IsNumeric(reader("fkrisorsa")) Then
                            .fkrisorsa = reader("fkrisorsa")
                        Else
                            .fkrisorsa = 0
                        End If
                        .risorsa = reader("riso").ToString

                        .modalita_pagamento = reader("modalitapag").ToString

                    End With
                    ' Each row becomes a new item object, so the list holds one independent entry
                    ' per row.
                    risultato.Add(item)
                    'render
                    item = Nothing
                Loop
            End If
            'render
            reader.Close()
            reader = Nothing
            cmd.Dispose()
            cmd = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
        Catch ex As Exception
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            ' On any failure the partly filled list is discarded and Nothing is returned, the same
            ' result as finding no rows.
            risultato = Nothing
        End Try

        Return risultato

    End Function

    ''' <summary>
    ''' Returns True when at least one row already holds the given ftsdi value, and False when none
    ''' does or when the query fails.
    ''' </summary>
    Function fattura_sdi(ByVal obj As tabella_riepilogo_scadenza_pagamenti_documenti) As Boolean
        Dim risultato As Boolean = False
        Dim Connection As OleDb.OleDbConnection
        Connection = New OleDb.OleDbConnection() With {.ConnectionString = stringa_di_connesione}
        Connection.Open()

        Try

            ' The value is bound as a parameter and compared for equality, so only exact matches
            ' count.
            query = "SELECT ftsdi FROM riepilogo_scadenza_pagamento_documenti  WHERE ftsdi=@ftsdi"
            Dim cmd As New OleDb.OleDbCommand()
            aggiungi_parametro(cmd, "@ftsdi", OleDb.OleDbType.VarChar, obj.fattura_sdi)
            cmd.Connection = Connection
            cmd.CommandText = query
            Dim reader As OleDb.OleDbDataReader
            reader = cmd.ExecuteReader

            Dim contatore As Integer
            contatore = 0
            ' Rows are counted by reading them all; only whether the count is above zero matters
            ' for the result.
            If reader.HasRows Then
                Do While reader.Read
                    contatore += 1
                Loop
            End If
            'render
            reader.Close()
            reader = Nothing
            cmd.Dispose()
            cmd = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            If contatore > 0 Then
                risultato = True
            Else
                risultato = False
            End If

        Catch ex As Exception
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            risultato = False
        End Try

        Return risultato
    End Function

    ''' <summary>
    ''' Loads one row by id_riepilogo and anno, with lookup descriptions from the joined tables.
    ''' Returns Nothing when no row matches or when the query fails.
    ''' </summary>
    Function dettagli_record(ByVal obj As tabella_riepilogo_scadenza_pagamenti_documenti) As tabella_riepilogo_scadenza_pagamenti_documenti
        Dim risultato As tabella_riepilogo_scadenza_pagamenti_documenti = Nothing
        Dim Connection As OleDb.OleDbConnection
        Connection = New OleDb.OleDbConnection() With {.ConnectionString = stringa_di_connesione}
        Connection.Open()

        Try

            ' There is no join to testata_documenti here, so anno needs no qualifier or alias, and
            ' the document fields (number, date, letter, type) are left unset on the result.
            query = "SELECT id_riepilogo,fk_testata,fk_tipopag,tipi_pagamenti.descrizione_pagamento AS ds_pag,scadenza,importo,anno,saldata,commento,fksogg,anagrafica.denominazione AS dnanag,fkbanca,banca.descrizione_banca AS dsbanca,entrate,uscite,causalepag,acconto,dtinc,ftsdi,posz1,fkcauspag,causali_pagamento.descrizione_causale AS dscspg,assn,fkrisorsa,risorsa.dsrisorsa AS riso,modalitapag FROM (((( riepilogo_scadenza_pagamento_documenti  LEFT JOIN tipi_pagamenti ON riepilogo_scadenza_pagamento_documenti.fk_tipopag=tipi_pagamenti.id_pagamento) LEFT JOIN anagrafica ON riepilogo_scadenza_pagamento_documenti.fksogg=anagrafica.id_anagrafica) LEFT JOIN banca ON riepilogo_scadenza_pagamento_documenti.fkbanca=banca.id_banca) LEFT JOIN causali_pagamento ON riepilogo_scadenza_pagamento_documenti.fkcauspag=causali_pagamento.idcausale) LEFT JOIN risorsa ON risorsa.idrisorsa=riepilogo_scadenza_pagamento_documenti.fkrisorsa WHERE id_riepilogo=@id_riepilogo AND anno=@anno"
            Dim cmd As New OleDb.OleDbCommand()
            aggiungi_parametro(cmd, "@id_riepilogo", OleDb.OleDbType.Integer, obj.id_riepilogo_scadenza)
            aggiungi_parametro(cmd, "@anno", OleDb.OleDbType.Integer, obj.anno)
            cmd.Connection = Connection
            cmd.CommandText = query
            Dim reader As OleDb.OleDbDataReader
            reader = cmd.ExecuteReader

            ' The key is id plus year, so at most one row is expected and only the first one is
            ' read.
            If reader.HasRows Then
                reader.Read()
                Dim item As New tabella_riepilogo_scadenza_pagamenti_documenti
                With item
                    .id_riepilogo_scadenza = reader("id_riepilogo")
                    .fk_testata = reader("fk_testata")
                    .descrizione_tipo_pagamento = reader("ds_pag").ToString
                    .scadenza = reader("scadenza")
                    .data_incasso = reader("dtinc")
                    .importo = reader("importo")
                    .anno = reader("anno")
                    .saldata = reader("saldata")
                    .annotazione = reader("commento").ToString

                    If IsNumeric(reader("fk_tipopag")) Then
                        .fk_idtipopagamento = reader("fk_tipopag")
                    Else
                        .fk_idtipopagamento = 0
                    End If

                    If IsNumeric(reader("fksogg")) Then
                        .fk_soggetto = reader("fksogg")
                    Else
                        .fk_soggetto = 0
                    End If
                    .soggetto = reader("dnanag").ToString

                    If IsNumeric(reader("fkbanca")) Then
                        .fkbanca = reader("fkbanca")
                    Else
                        .fkbanca = 0
                    End If
                    .descrizione_banca = reader("dsbanca").ToString

                    ' There is no inversion and no _reali copy here; entrate and uscite hold the
                    ' stored values.
                    If IsNumeric(reader("entrate")) Then
                        .entrate = reader("entrate")
                    Else
                        .entrate = 0.0
                    End If

                    If IsNumeric(reader("uscite")) Then
                        .uscite = reader("uscite")
                    Else
                        .uscite = 0.0
                    End If
                    .causale_pagamento = reader("causalepag").ToString
                    If IsNumeric(reader("acconto")) Then
                        .acconto = reader("acconto")
                    Else
                        .acconto = 0
                    End If


                    .fattura_sdi = reader("ftsdi").ToString

                    .posizione = reader("posz1").ToString

                    If IsNumeric(reader("fkcauspag")) Then
                        .fk_causale_pagamento = reader("fkcauspag")
                    Else
                        .fk_causale_pagamento = 0
                    End If
                    .descrizione_causale_pagamento = reader("dscspg").ToString

                    ' A linked payment cause replaces causalepag with its description. Unlike
                    ' elenco_record, the check number is kept separately in assegno_numero instead
                    ' of being appended.
                    If .fk_causale_pagamento > 0 Then
                        .causale_pagamento = .descrizione_causale_pagamento
                    End If

                    .assegno_numero = reader("assn").ToString

                    If IsNumeric(reader("fkrisorsa")) Then
                        .fkrisorsa = reader("fkrisorsa")
                    Else
                        .fkrisorsa = 0
                    End If
                    .risorsa = reader("riso").ToString

                    .modalita_pagamento = reader("modalitapag").ToString

                End With
                risultato = item
                'render
                item = Nothing
            End If
            'render
            reader.Close()
            reader = Nothing
            cmd.Dispose()
            cmd = Nothing
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
        Catch ex As Exception
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            risultato = Nothing
        End Try

        Return risultato
    End Function

    ''' <summary>
    ''' Hands out the next number from the counter row in indici: it reads numeroindice, adds 1,
    ''' writes it back and returns the new value. All of this runs in one transaction, so the read
    ''' and the write commit together. Returns -1 on failure, a value inserimento_record rejects.
    ''' </summary>
    Function contatore_record(ByVal anno As Integer) As Integer
        Dim risultato As Integer
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim Connection As OleDb.OleDbConnection
        Connection = New OleDb.OleDbConnection With {.ConnectionString = stringa_di_connesione}
        Connection.Open()
        Try
            ' -1 is preset so that an exception before the final assignment still leaves the
            ' failure value in place.
            risultato = -1
            transazione = Connection.BeginTransaction
            Dim cmd As New OleDb.OleDbCommand()
            ' The counter row is selected by its idindice; only its numeroindice is read and
            ' changed.
            query = "SELECT numeroindice FROM indici WHERE idindice=42"
            cmd.Connection = Connection
            cmd.CommandText = query
            cmd.Transaction = transazione

            ' Example: a stored 17 becomes 18, which is both written back and returned.
            Dim numero_indice As Integer = cmd.ExecuteScalar
            numero_indice += 1
            cmd.Dispose()
            cmd = Nothing
            Dim cmd2 As New OleDb.OleDbCommand()
            ' The incremented value is inlined. The UPDATE must be enlisted in the same
            ' transaction as the SELECT, because OleDb rejects commands on a connection with a
            ' pending transaction otherwise.
            query = "UPDATE indici SET numeroindice=" & numero_indice & " WHERE idindice=42"
            cmd2.Connection = Connection
            cmd2.CommandText = query
            cmd2.Transaction = transazione
            cmd2.ExecuteNonQuery()
            'render
            cmd2.Dispose()
            cmd2 = Nothing

            transazione.Commit()
            'render
            transazione.Dispose()
            transazione = Nothing
            Connection.Dispose()
            Connection.Close()
            Connection = Nothing
            ' risultato receives the new number only after the commit has succeeded, so a caller
            ' never gets a number whose increment was rolled back.
            risultato = numero_indice

        Catch ex As Exception
            transazione.Rollback()
            transazione.Dispose()
            transazione = Nothing
            Connection.Dispose()
            Connection.Close()
            Connection = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            risultato = -1
        End Try

        Return risultato
    End Function

    ''' <summary>
    ''' Returns True when at least one row has ftsdi equal to iddoc, and False when none does or
    ''' when the query fails.
    ''' </summary>
    Function stato_importazione(ByVal iddoc As String) As Boolean
        Dim risultato As Boolean = False
        Dim Connection As OleDb.OleDbConnection
        Connection = New OleDb.OleDbConnection() With {.ConnectionString = stringa_di_connesione}
        Connection.Open()

        Try

            ' With GROUP BY and a WHERE on a single value, the query yields one row holding the
            ' count when matches exist, and no row at all otherwise.
            query = "SELECT Count(ftsdi) FROM  riepilogo_scadenza_pagamento_documenti  WHERE ftsdi=@ftsdi GROUP BY ftsdi"
            Dim cmd As New OleDb.OleDbCommand()
            aggiungi_parametro(cmd, "@ftsdi", OleDb.OleDbType.LongVarChar, iddoc & "")
            cmd.Connection = Connection
            cmd.CommandText = query
            Dim reader As Integer
            ' When there is no row, ExecuteScalar returns Nothing, which converts to 0 here, so
            ' the method returns False. For example, three matching rows give 3 and True.
            reader = cmd.ExecuteScalar

            If reader > 0 Then

                risultato = True

            Else
                risultato = False
            End If
            'render
            cmd.Dispose()
            cmd = Nothing

            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
        Catch ex As Exception
            Connection.Close()
            Connection.Dispose()
            Connection = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            risultato = False
        End Try

        Return risultato
    End Function

End Class
