''' <summary>
''' Manages the linea_lavorazione table of an Access database over OLE DB: creating it, inserting,
''' updating and deleting rows, and reading them back with the descriptions of their linked
''' articles. Each public method opens its own connection from the string given to the constructor,
''' and each write runs inside a transaction on that connection that is rolled back in the Catch. An
''' insert expects an id drawn beforehand from contatore_record, and inserimento_record and
''' aggiornamento_record first pass the record through campi_obbligatori. Most failures come back as
''' False, 0, -1 or Nothing with a message box instead of an exception. The query field holds only
''' the text of the most recent statement, since every method overwrites it.
''' </summary>
Public Class manager_tabella_linea_lavorazione
    ''' <summary>
    ''' Scratch text for the SQL of the current call; every method assigns it before use, so nothing
    ''' from an earlier call is ever executed again.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Kept from the constructor and used to open a fresh OleDbConnection in every method; it is
    ''' also handed to manager_tabella_articoli for the oil-product lookup in the read methods.
    ''' </summary>
    Private stringa_di_connesione As String

    ''' <summary>
    ''' Only stores the string and opens nothing, so a bad connection string shows up at the first
    ''' method call, not here.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Returns False without a message on any failure of CREATE TABLE, including a table that
    ''' already exists. The connection is opened before the Try, so an error from Open reaches the
    ''' caller.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        ' Stays False unless ExecuteNonQuery returns without throwing, so any provider error, not
        ' only a table that already exists, ends as False.
        Dim esito As Boolean = False
        'APERTURA DELLA CONNESSIONE
        Dim connessione As New OleDb.OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()

        Try
            ' The fk_ columns are plain INTEGER with no foreign-key constraint; their link to
            ' articoli.id_prodotto exists only in the joins of the read queries. YESNO is the
            ' Access boolean type that the pred_linea filters below compare against True.
            query = "CREATE TABLE linea_lavorazione (id_linea INTEGER PRIMARY KEY," & _
            "descrizione_linea VARCHAR(50)," & _
            "resa_olio DOUBLE," & _
            "resa_sansa DOUBLE," & _
            "resa_acqua DOUBLE," & _
            "pred_linea YESNO," & _
            "fk_olio INTEGER," & _
            "fksansa INTEGER," & _
            "fkacqua INTEGER," & _
            "fkolive INTEGER," & _
            "plafonlav DOUBLE" & _
            ")"
            Dim comando As New OleDb.OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
            '
            esito = True
        Catch ex As Exception

            ' Close is needed here because the connection was opened before the Try; without it a
            ' failed CREATE would leave the connection open.
            connessione.Close()
            connessione = Nothing
            esito = False
        End Try

        Return esito
    End Function
    ''' <summary>
    ''' Returns True when a required field is missing, so callers abort on True. Only the first
    ''' missing field gets a message, id checked before description.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_linea_lavorazione) As Boolean
        Dim ritorno As Boolean = False
        '
        If obj.id_linea = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            ritorno = True
            Return ritorno
        End If
        '
        If obj.descrizione = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            ritorno = True
            Return ritorno
        End If
        '
        Return ritorno
    End Function
    ''' <summary>
    ''' Writes obj.id_linea as given; the database does not generate it, so the id should come from
    ''' contatore_record. Returns True only after the commit. A duplicate id fails in
    ''' ExecuteNonQuery because id_linea is the primary key, and the Catch rolls back and shows the
    ''' provider's message.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_linea_lavorazione) As Boolean
        Dim successo As Boolean = False
        'Controllo campi obbligatori
        If campi_obbligatori(obj) = True Then
            successo = False
            Return successo
        End If
        'Controllo contatore
        If obj.id_linea = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            successo = False
            Return successo
        End If
        'DICHIARAZIONE TRANSAZIONE
        Dim transazione As OleDb.OleDbTransaction = Nothing
        ' Both start as Nothing so the Catch can tell how far the Try got: a failure in Open
        ' leaves transazione Nothing and only the connection is closed.
        Dim connessione As OleDb.OleDbConnection = Nothing
        '
        Try
            'APERTURA DELLA CONNESSIONE
            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            'INIZIALIZZAZIONE DELLA TRANSAZIONE
            transazione = connessione.BeginTransaction
            '
            Dim comando As New OleDb.OleDbCommand
            comando.Connection = connessione
            ' OLE DB binds parameters by position, not by name, so the aggiungi_parametro calls
            ' below must follow the order of the placeholders in this statement.
            query = "INSERT INTO linea_lavorazione (id_linea,descrizione_linea,resa_olio,resa_sansa,resa_acqua,pred_linea,fk_olio,fksansa,fkacqua,fkolive,plafonlav) " & _
                "VALUES (@id_linea,@descrizione_linea,@resa_olio,@resa_sansa,@resa_acqua,@pred_linea,@fk_olio,@fksansa,@fkacqua,@fkolive,@plafonlav)"
            aggiungi_parametro(comando, "@id_linea", OleDb.OleDbType.Integer, obj.id_linea)
            ' Appending "" turns a Nothing description into an empty string, so the parameter
            ' never carries a null reference.
            aggiungi_parametro(comando, "@descrizione_linea", OleDb.OleDbType.VarChar, obj.descrizione & "")
            aggiungi_parametro(comando, "@resa_olio", OleDb.OleDbType.Double, obj.resa_olio)
            aggiungi_parametro(comando, "@resa_sansa", OleDb.OleDbType.Double, obj.resa_sansa)
            aggiungi_parametro(comando, "@resa_acqua", OleDb.OleDbType.Double, obj.resa_acqua)
            ' Bound as Boolean to match the YESNO column pred_linea.
            aggiungi_parametro(comando, "@pred_linea", OleDb.OleDbType.Boolean, obj.predefinito)
            aggiungi_parametro(comando, "@fk_olio", OleDb.OleDbType.Integer, obj.fk_olio)
            aggiungi_parametro(comando, "@fksansa", OleDb.OleDbType.Integer, obj.fksansa)
            aggiungi_parametro(comando, "@fkacqua", OleDb.OleDbType.Integer, obj.fkacqua)
            aggiungi_parametro(comando, "@fkolive", OleDb.OleDbType.Integer, obj.fkolive)
            aggiungi_parametro(comando, "@plafonlav", OleDb.OleDbType.Double, obj.plafon_lavorazione)
            comando.CommandText = query
            ' The connection has a pending transaction, so the command must be enlisted in it or
            ' OLE DB refuses to execute it.
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            '
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            '
            successo = True

            ' Reached only after the insert has been committed.
            conferma_inserimento()

        Catch ex As Exception
            If IsNothing(transazione) = False Then transazione.Rollback()
            If IsNothing(connessione) = False Then connessione.Close()
            successo = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try

        Return successo
    End Function

    ''' <summary>
    ''' Overwrites every column except the id on the row whose id matches. Unlike inserimento_record
    ''' there is no -1 check. An id that matches no row updates nothing, ExecuteNonQuery does not
    ''' throw, and True is still returned.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_linea_lavorazione) As Boolean
        Dim successo As Boolean = False
        If campi_obbligatori(obj) = True Then
            successo = False
            Return successo
        End If
        '
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione As OleDb.OleDbConnection = Nothing

        Try
            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            '
            Dim comando As New OleDb.OleDbCommand
            ' Same connection-per-call and transaction pattern as inserimento_record, so the Catch
            ' below can roll back a partial update.
            comando.Connection = connessione
            '
            query = "UPDATE linea_lavorazione SET descrizione_linea=@descrizione_linea,resa_olio=@resa_olio,resa_sansa=@resa_sansa,resa_acqua=@resa_acqua,pred_linea=@pred_linea,fk_olio=@fk_olio,fksansa=@fksansa,fkacqua=@fkacqua,fkolive=@fkolive,plafonlav=@plafonlav WHERE id_linea=@id_linea"
            '
            aggiungi_parametro(comando, "@descrizione_linea", OleDb.OleDbType.VarChar, obj.descrizione & "")
            aggiungi_parametro(comando, "@resa_olio", OleDb.OleDbType.Double, obj.resa_olio)
            aggiungi_parametro(comando, "@resa_sansa", OleDb.OleDbType.Double, obj.resa_sansa)
            aggiungi_parametro(comando, "@resa_acqua", OleDb.OleDbType.Double, obj.resa_acqua)
            aggiungi_parametro(comando, "@pred_linea", OleDb.OleDbType.Boolean, obj.predefinito)
            aggiungi_parametro(comando, "@fk_olio", OleDb.OleDbType.Integer, obj.fk_olio)
            aggiungi_parametro(comando, "@fksansa", OleDb.OleDbType.Integer, obj.fksansa)
            aggiungi_parametro(comando, "@fkacqua", OleDb.OleDbType.Integer, obj.fkacqua)
            aggiungi_parametro(comando, "@fkolive", OleDb.OleDbType.Integer, obj.fkolive)
            aggiungi_parametro(comando, "@plafonlav", OleDb.OleDbType.Double, obj.plafon_lavorazione)
            ' Added last because @id_linea sits in the WHERE clause after all the SET
            ' placeholders; with positional binding, moving this call would bind the id to the
            ' wrong column.
            aggiungi_parametro(comando, "@id_linea", OleDb.OleDbType.Integer, obj.id_linea)
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            '
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            '
            successo = True
            ' Called only on the success path, after the connection has already been closed.
            conferma_aggiornamento()

        Catch ex As Exception
            If IsNothing(transazione) = False Then transazione.Rollback()
            If IsNothing(connessione) = False Then connessione.Close()
            successo = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try

        Return successo
    End Function
    ''' <summary>
    ''' Writes only pred_linea for the given id. It skips campi_obbligatori and leaves the flag of
    ''' every other line unchanged.
    ''' </summary>
    Public Function aggiornamento_record_predefinito(ByVal obj As tabella_linea_lavorazione) As Boolean
        Dim successo As Boolean = False
        '
        Dim transazione As OleDb.OleDbTransaction = Nothing
        '
        Dim connessione As New OleDb.OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        ' Open sits before the Try here, so a connection failure is thrown to the caller instead
        ' of returning False with a message.
        connessione.Open()
        '
        Try
            transazione = connessione.BeginTransaction
            Dim comando As New OleDb.OleDbCommand
            comando.Connection = connessione
            '
            query = "UPDATE linea_lavorazione SET pred_linea=@pred_linea WHERE id_linea=@id_linea"
            '
            aggiungi_parametro(comando, "@pred_linea", OleDb.OleDbType.Boolean, obj.predefinito)
            ' Added after @pred_linea to match the order of the placeholders in the statement,
            ' since binding is by position.
            aggiungi_parametro(comando, "@id_linea", OleDb.OleDbType.Integer, obj.id_linea)
            '
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            '
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            '
            successo = True
        Catch ex As Exception
            transazione.Rollback()
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            successo = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try

        Return successo
    End Function
    ''' <summary>
    ''' Answering No returns False before any connection is opened. Otherwise the movement count and
    ''' the delete both run in the same transaction, and the delete happens only when the count is
    ''' 0.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_linea_lavorazione) As Boolean
        Dim successo As Boolean = False
        '
        Dim risposta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If risposta = MsgBoxResult.No Then
            successo = False
            Return successo
        End If
        '
        Dim transazione As OleDb.OleDbTransaction = Nothing

        Dim connessione As OleDb.OleDbConnection = Nothing
        Try
            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            '
            Dim comando1 As New OleDb.OleDbCommand
            comando1.Connection = connessione
            '
            query = "SELECT COUNT(fklinea) FROM magazzino  WHERE fklinea=" & obj.id_linea
            comando1.CommandText = query
            comando1.Transaction = transazione
            ' COUNT always returns one row, so ExecuteScalar yields a number even when there are
            ' no movements.
            Dim contatore As Integer = comando1.ExecuteScalar
            ' Any movement in magazzino that references this line blocks the delete; the
            ' transaction is rolled back and False returned.
            If contatore > 0 Then
                successo = False
                MsgBox("Attenzione non possibile eliminare il record selezionato perchè sono presenti dei movimenti in magazzino", MsgBoxStyle.Exclamation, "Errore")
                transazione.Rollback()
                ' This early Return has its own cleanup, because the normal cleanup at the end of
                ' the Try is never reached on this path.
                comando1 = Nothing
                connessione.Close()
                connessione.Dispose()
                connessione = Nothing
                Return successo
            End If
            '
            Dim comando As New OleDb.OleDbCommand
            comando.Connection = connessione
            '
            query = "DELETE FROM linea_lavorazione  WHERE id_linea=@id_linea"
            '
            aggiungi_parametro(comando, "@id_linea", OleDb.OleDbType.Integer, obj.id_linea)
            '
            comando.CommandText = query
            comando.Transaction = transazione
            ' An id that matches no row deletes nothing and the method still returns True.
            comando.ExecuteNonQuery()
            '
            transazione.Commit()
            comando.Dispose()
            comando = Nothing
            transazione.Dispose()
            transazione = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            '
            successo = True
        Catch ex As Exception
            transazione.Rollback()
            If IsNothing(connessione) = False Then connessione.Close()
            successo = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try

        Return successo
    End Function
    ''' <summary>
    ''' Returns Nothing, not an empty list, when the table has no rows or the read fails, so callers
    ''' must test for Nothing.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_linea_lavorazione)
        ' The list is created only when the reader has rows, so an empty table leaves this
        ' Nothing.
        Dim elenco As List(Of tabella_linea_lavorazione) = Nothing
        Dim connessione As OleDb.OleDbConnection = Nothing
        Dim leggo As OleDb.OleDbDataReader = Nothing
        '
        Try
            ' Access needs the nested parentheses to chain several joins. The LEFT JOINs keep
            ' lines whose product links match no article, with empty descriptions.
            query = "SELECT id_linea,descrizione_linea,resa_olio,resa_sansa,resa_acqua,pred_linea,fk_olio,articoli.descrizione AS dsolio,fksansa,art1.descrizione AS dssansa,fkacqua,art2.descrizione AS dsacqua,fkolive,art3.descrizione AS dsolive,plafonlav FROM (((linea_lavorazione  LEFT JOIN articoli ON articoli.id_prodotto=linea_lavorazione.fk_olio) LEFT JOIN articoli AS art1 ON art1.id_prodotto=linea_lavorazione.fksansa) LEFT JOIN articoli AS art2 ON art2.id_prodotto=linea_lavorazione.fkacqua) LEFT JOIN articoli AS art3 ON art3.id_prodotto=linea_lavorazione.fkolive"
            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando As New OleDb.OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            leggo = comando.ExecuteReader
            If leggo.HasRows = True Then
                elenco = New List(Of tabella_linea_lavorazione)
                While leggo.Read
                    Dim temp As New tabella_linea_lavorazione
                    With temp
                        ' Unlike fksansa, fkacqua, fkolive and plafonlav further down, these
                        ' columns are copied without an IsNumeric check.
                        .id_linea = leggo.Item("id_linea")
                        ' ToString turns a DBNull description into an empty string, so the line's
                        ' name is never Nothing here.
                        .descrizione = leggo.Item("descrizione_linea").ToString
                        .resa_olio = leggo.Item("resa_olio")
                        .resa_sansa = leggo.Item("resa_sansa")
                        .resa_acqua = leggo.Item("resa_acqua")
                        .predefinito = leggo.Item("pred_linea")
                        .fk_olio = leggo.Item("fk_olio")
                        '
                        Dim art As New tabella_articoli
                        ' One extra article lookup for every row read.
                        Dim manager_art As New manager_tabella_articoli(stringa_di_connesione)
                        ' The article lookup is keyed on fk_olio only. The sansa, acqua and olive
                        ' links get just their descriptions from the joins and no tipologia.
                        art.id_prodotto = temp.fk_olio
                        art = manager_art.dettagli_record(art)
                        manager_art = Nothing

                        ' When the article exists but has no cultivar, fk_tipologia and
                        ' descrizione_tipologia keep the values the new object was created with.
                        If IsNothing(art) = False Then
                            If art.descrizione_cultivar <> "" Then
                                temp.fk_tipologia = art.fk_cultivar
                                temp.descrizione_tipologia = art.descrizione_cultivar
                            End If
                        Else
                            ' Reached when dettagli_record returns Nothing; the tipologia is then
                            ' cleared to 0 and an empty string instead of keeping its initial
                            ' values.
                            temp.fk_tipologia = 0
                            temp.descrizione_tipologia = ""
                        End If

                        '
                        .descrizione_olio = leggo.Item("dsolio").ToString
                        '
                        If IsNumeric(leggo.Item("fksansa")) = True Then
                            ' IsNumeric is False for DBNull, so a null link reads as 0. For
                            ' example, a line with no sansa product gets fksansa 0 and, through
                            ' the LEFT JOIN, an empty dssansa.
                            .fksansa = leggo.Item("fksansa")
                        Else
                            .fksansa = 0
                        End If
                        If IsNumeric(leggo.Item("fkacqua")) = True Then
                            .fkacqua = leggo.Item("fkacqua")
                        Else
                            .fkacqua = 0
                        End If
                        '
                        .descrizione_sansa = leggo.Item("dssansa").ToString
                        ' A link whose id matches no article also yields an empty description
                        ' here, because the LEFT JOIN returns a null descrizione and ToString maps
                        ' it to "".
                        .descrizione_acqua = leggo.Item("dsacqua").ToString
                        '
                        If IsNumeric(leggo.Item("fkolive")) = True Then
                            .fkolive = leggo.Item("fkolive")
                        Else
                            .fkolive = 0
                        End If

                        .descrizione_olive = leggo.Item("dsolive").ToString
                        '
                        If IsNumeric(leggo.Item("plafonlav")) = True Then
                            .plafon_lavorazione = leggo.Item("plafonlav")
                        Else
                            ' A null ceiling reads as 0.0 rather than failing the whole list.
                            .plafon_lavorazione = 0.0
                        End If
                        art = Nothing
                    End With
                    elenco.Add(temp)
                    temp = Nothing
                End While
            End If
            ' This cleanup runs on both the rows and the no-rows paths, after the loop has
            ' finished.
            leggo.Close()
            leggo = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If IsNothing(leggo) = False Then leggo.Close()
            If IsNothing(connessione) = False Then connessione.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            ' Rows read before the error are discarded; the caller gets Nothing, the same as for
            ' an empty table, plus the message box.
            elenco = Nothing
        End Try

        Return elenco
    End Function
    ''' <summary>
    ''' Only the first matching row is read. A missing id and any error both return Nothing, with no
    ''' message.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_linea_lavorazione) As tabella_linea_lavorazione
        Dim record As tabella_linea_lavorazione = Nothing
        Dim connessione As OleDb.OleDbConnection = Nothing
        Dim leggo As OleDb.OleDbDataReader = Nothing
        '
        Try
            query = "SELECT id_linea,descrizione_linea,resa_olio,resa_sansa,resa_acqua,pred_linea,fk_olio,articoli.descrizione AS dsolio,fksansa,art1.descrizione AS dssansa,fkacqua,art2.descrizione AS dsacqua,fkolive,art3.descrizione AS dsolive,plafonlav FROM (((linea_lavorazione  LEFT JOIN articoli ON articoli.id_prodotto=linea_lavorazione.fk_olio) LEFT JOIN articoli AS art1 ON art1.id_prodotto=linea_lavorazione.fksansa) LEFT JOIN articoli AS art2 ON art2.id_prodotto=linea_lavorazione.fkacqua) LEFT JOIN articoli AS art3 ON art3.id_prodotto=linea_lavorazione.fkolive WHERE id_linea=@id_linea"
            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando As New OleDb.OleDbCommand
            ' Binding the parameter before the connection is assigned is fine, because the command
            ' runs only at ExecuteReader.
            aggiungi_parametro(comando, "@id_linea", OleDb.OleDbType.Integer, obj.id_linea)
            comando.Connection = connessione
            comando.CommandText = query
            leggo = comando.ExecuteReader
            ' Only one Read follows HasRows. id_linea is the primary key, so at most one row can
            ' match anyway.
            If leggo.HasRows = True Then
                leggo.Read()
                record = New tabella_linea_lavorazione
                With record
                    .id_linea = leggo.Item("id_linea")
                    .descrizione = leggo.Item("descrizione_linea").ToString
                    ' The rese are read through ToString here, while elenco_record assigns the
                    ' column values directly.
                    .resa_olio = leggo.Item("resa_olio").ToString
                    .resa_sansa = leggo.Item("resa_sansa").ToString
                    .resa_acqua = leggo.Item("resa_acqua").ToString
                    .predefinito = leggo.Item("pred_linea")
                    .fk_olio = leggo.Item("fk_olio")
                    '
                    Dim art As New tabella_articoli
                    ' Same oil-product lookup and tipologia rules as in elenco_record, done once
                    ' because a single row is read.
                    Dim manager_art As New manager_tabella_articoli(stringa_di_connesione)
                    art.id_prodotto = record.fk_olio
                    art = manager_art.dettagli_record(art)
                    manager_art = Nothing

                    If IsNothing(art) = False Then
                        If art.descrizione_cultivar <> "" Then
                            record.fk_tipologia = art.fk_cultivar
                            record.descrizione_tipologia = art.descrizione_cultivar
                        End If
                    Else
                        record.fk_tipologia = 0
                        record.descrizione_tipologia = ""
                    End If

                    '
                    .descrizione_olio = leggo.Item("dsolio").ToString
                    '
                    If IsNumeric(leggo.Item("fksansa")) = True Then
                        .fksansa = leggo.Item("fksansa")
                    Else
                        .fksansa = 0
                    End If
                    If IsNumeric(leggo.Item("fkacqua")) = True Then
                        .fkacqua = leggo.Item("fkacqua")
                    Else
                        .fkacqua = 0
                    End If
                    '
                    .descrizione_sansa = leggo.Item("dssansa").ToString
                    .descrizione_acqua = leggo.Item("dsacqua").ToString
                    '
                    If IsNumeric(leggo.Item("fkolive")) = True Then
                        .fkolive = leggo.Item("fkolive")
                    Else
                        .fkolive = 0
                    End If

                    .descrizione_olive = leggo.Item("dsolive").ToString
                    '
                    If IsNumeric(leggo.Item("plafonlav")) = True Then
                        .plafon_lavorazione = leggo.Item("plafonlav")
                    Else
                        .plafon_lavorazione = 0.0
                    End If
                    art = Nothing
                End With
                ' The reader is closed here only when a row was read; on the no-rows path it is
                ' closed along with the connection below.
                leggo.Close()
                leggo = Nothing
            End If
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            If IsNothing(leggo) = False Then leggo.Close()
            If IsNothing(connessione) = False Then connessione.Close()
            record = Nothing
        End Try

        Return record
    End Function
    ''' <summary>
    ''' Reads the first line flagged as default if several are flagged, and fills only the fields
    ''' set below; dsolio is selected but not copied. Returns Nothing when no line is flagged.
    ''' </summary>
    Public Function record_predefinito() As tabella_linea_lavorazione
        Dim record As tabella_linea_lavorazione = Nothing
        '
        Try
            ' Only the oil article is joined and no tipologia lookup is made, so the sansa, acqua
            ' and olive fields of the result keep the values of a new object.
            query = "SELECT id_linea,descrizione_linea,resa_olio,resa_sansa,resa_acqua,pred_linea,fk_olio,articoli.descrizione AS dsolio,plafonlav FROM linea_lavorazione  LEFT JOIN articoli ON articoli.id_prodotto=linea_lavorazione.fk_olio WHERE pred_linea=@pred_linea"
            Dim connessione As New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim comando As New OleDb.OleDbCommand
            ' The filter value is the constant True, bound as a Boolean parameter against the
            ' YESNO column.
            aggiungi_parametro(comando, "@pred_linea", OleDb.OleDbType.Boolean, True)
            comando.Connection = connessione
            comando.CommandText = query
            Dim leggo As OleDb.OleDbDataReader = comando.ExecuteReader
            If leggo.HasRows = True Then
                leggo.Read()
                record = New tabella_linea_lavorazione
                With record
                    .id_linea = leggo.Item("id_linea")
                    .descrizione = leggo.Item("descrizione_linea").ToString
                    .resa_olio = leggo.Item("resa_olio").ToString
                    .resa_sansa = leggo.Item("resa_sansa").ToString
                    .resa_acqua = leggo.Item("resa_acqua").ToString
                    .predefinito = leggo.Item("pred_linea")
                    .fk_olio = leggo.Item("fk_olio")
                    ' plafonlav gets the same null fallback to 0.0 as in the other read methods.
                    If IsNumeric(leggo.Item("plafonlav")) = True Then
                        .plafon_lavorazione = leggo.Item("plafonlav")
                    Else
                        .plafon_lavorazione = 0.0
                    End If
                End With
            End If
            leggo.Close()
            leggo = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            record = Nothing
        End Try

        Return record
    End Function
    ''' <summary>
    ''' Reads the counter, adds one and writes it back inside one transaction, returning the new
    ''' value: a stored 41 is saved as 42 and 42 is returned. Any failure returns -1, which
    ''' inserimento_record refuses.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim indice As Integer
        Dim transazione As OleDb.OleDbTransaction = Nothing
        Dim connessione As OleDb.OleDbConnection = Nothing
        Try
            ' Set inside the Try so that every path out of the method starts from the failure
            ' value.
            indice = -1
            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction
            '
            Dim comando1 As New OleDb.OleDbCommand
            ' The counter is numeroindice in the indici row whose idindice is 25; no other row of
            ' indici is read or written here.
            query = "SELECT * FROM indici WHERE idindice=25"
            comando1.Connection = connessione
            comando1.CommandText = query
            comando1.Transaction = transazione
            Dim leggo As OleDb.OleDbDataReader = comando1.ExecuteReader
            Dim temp As Integer = 0
            ' If the counter row is missing, Read returns False and Item throws, so the method
            ' returns -1.
            leggo.Read()
            temp = leggo.Item("numeroindice")
            ' The counter advances whether or not an insert follows, so a cancelled or failed
            ' insert leaves a gap in the ids.
            temp = temp + 1
            leggo.Close()
            leggo = Nothing
            '
            Dim comando As New OleDb.OleDbCommand
            ' temp is declared Integer, so concatenating it writes a plain number into the SQL.
            query = "UPDATE indici SET numeroindice=" & temp & " WHERE idindice=25"
            comando.Connection = connessione
            comando.CommandText = query
            comando.Transaction = transazione
            ' The read and this write share transazione, so the increment is committed or rolled
            ' back as one unit.
            comando.ExecuteNonQuery()

            comando1.Dispose()
            comando1 = Nothing
            '
            comando.Dispose()
            comando = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing
            ' Set only after the commit, so a failure anywhere above leaves -1.
            indice = temp
        Catch ex As Exception
            ' A failure before BeginTransaction leaves transazione Nothing; the rollback is then
            ' skipped and only the connection is closed.
            If IsNothing(transazione) = False Then
                transazione.Rollback()
                transazione.Dispose()
                transazione = Nothing
            End If
            If IsNothing(connessione) = False Then connessione.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            indice = -1
        End Try
        Return indice
    End Function
    ''' <summary>
    ''' Sums scarico from magazzino over the given period. Any error returns 0 with no message.
    ''' </summary>
    Public Function qtamolita_molita_per_giorno(ByVal dal As Date, ByVal al As Date) As Double
        ' The sum covers all lines together: the query filters on the date range and on
        ' fk_nomeclatore -8, but not on fklinea.
        Dim giacenza As Double = 0
        Dim connessione As OleDb.OleDbConnection = Nothing
        '
        Try
            ' Access reads date literals between # month first, hence MM/dd/yyyy. BETWEEN includes
            ' both ends, compared down to the minute.
            query = "SELECT SUM(scarico) AS GIAC FROM magazzino  WHERE data_operazione BETWEEN #" & dal.ToString("MM/dd/yyyy HH:mm") & "# AND #" & al.ToString("MM/dd/yyyy HH:mm") & "# AND fk_nomeclatore=-8"
            '
            connessione = New OleDb.OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            ' A fresh connection is opened for this single scalar read; no transaction is used
            ' because nothing is written.
            connessione.Open()
            Dim comando As New OleDb.OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            ' SUM over no matching rows yields DBNull, which fails the conversion to Double and
            ' lands in the Catch, so an empty period returns 0.
            giacenza = comando.ExecuteScalar

            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            '
        Catch ex As Exception
            If IsNothing(connessione) = False Then connessione.Close()
            ' A connection error, a bad query and an empty period all come back as 0, so a caller
            ' cannot tell them apart.
            giacenza = 0
        End Try

        Return giacenza
    End Function
    ''' <summary>
    ''' Counts the lines flagged as default. On error it shows a message and returns 0.
    ''' </summary>
    Public Function conta_record_predefinito_inserito() As Integer
        ' COUNT returns one row even when no line is flagged, so the scalar is 0 in that case, not
        ' Nothing.
        Dim contatore As Integer = 0
        '
        Dim connessione As New OleDb.OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        ' As in aggiornamento_record_predefinito, Open sits outside the Try, so a connection
        ' failure is thrown to the caller instead of returning 0.
        connessione.Open()
        '
        Try
            query = "SELECT COUNT(id_linea) AS idln  FROM linea_lavorazione  WHERE pred_linea=@pred_linea"
            Dim comando As New OleDb.OleDbCommand
            ' A result above 1 means record_predefinito will pick whichever flagged line the
            ' reader returns first.
            aggiungi_parametro(comando, "@pred_linea", OleDb.OleDbType.Boolean, True)
            comando.Connection = connessione
            comando.CommandText = query
            contatore = comando.ExecuteScalar
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            contatore = 0
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        End Try

        Return contatore
    End Function
End Class
