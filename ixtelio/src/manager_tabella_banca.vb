''' <summary>
''' Reads and writes the banca table through OleDb, with each public method opening its own
''' connection from the string stored by the constructor. Writes run inside a transaction that is
''' committed on success and rolled back in the catch. Failures are shown by message box, except in
''' crea_tabella, and become a False, Nothing or -1 result instead of an exception. An insert is
''' expected to follow contatore_record: its value goes into id_banca, and inserimento_record
''' rejects both 0 (through campi_obbligatori) and the -1 failure value. The listing methods build
''' tabella_banche objects from reader rows, and elenco_record1 adds a balance joined from
''' riepilogo_scadenza_pagamento_documenti.
''' </summary>
Public Class manager_tabella_banca
    ''' <summary>
    ''' Shared SQL text. Every method that runs a statement assigns it first, so no text carries
    ''' over from one call into the next. Two calls running at once on the same instance would,
    ''' however, overwrite each other's text.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Set only in the constructor. Each method opens a fresh OleDbConnection with it rather than
    ''' keeping one connection open between calls.
    ''' </summary>
    Dim stringa_di_connesione As String
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub


    ''' <summary>
    ''' Returns True when a required field is missing, the reverse of what the write methods return,
    ''' so callers abort on True. Checks stop at the first gap: an object with id_banca 0 and an
    ''' empty descrizione_banca shows only the id message and returns True.
    ''' </summary>
    Private Function campi_obbligatori(obj As tabella_banche) As Boolean
        Dim a As Boolean = False
        If obj.id_banca = 0 Then
            MsgBox("Campo id obbligatorio", vbExclamation, titolo_libreria)
            a = True
            GoTo fine
        End If
        If obj.descrizione_banca = "" Then
            MsgBox("Campo descrizione obbligatorio", vbExclamation, titolo_libreria)
            a = True
            GoTo fine
        End If
fine:
        Return a
    End Function

    ''' <summary>
    ''' Creates banca with id_banca as primary key and three VARCHAR(250) text columns. Returns True
    ''' only if both the open and the execute succeed. Any exception is swallowed into False with no
    ''' message box, so the caller cannot tell which step failed.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim a As Boolean = False

        Try
            'CREO LA QUERY
            query = "CREATE TABLE banca (id_banca INTEGER PRIMARY KEY,descrizione_banca VARCHAR(250)," & _
            "iban VARCHAR(250),bic VARCHAR(250))"
            ' creo la connessione 

            Dim cnn As OleDb.OleDbConnection
            cnn = New OleDb.OleDbConnection()
            cnn.ConnectionString = stringa_di_connesione
            'apro la connessione 
            cnn.Open()
            Dim cmd As OleDb.OleDbCommand
            cmd = New OleDb.OleDbCommand(query, cnn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            cnn.Close()
            cnn = Nothing
            a = True
        Catch ex As Exception
            a = False
        End Try
        Return a
    End Function

    ''' <summary>
    ''' Validates first, then inserts the four fields of obj in one transaction, and calls
    ''' conferma_inserimento only after the commit. Returns True on commit. Returns False on a
    ''' validation failure, a -1 id or any exception, and shows the exception text in the last case.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_banche) As Boolean
        Dim a As Boolean = False
        If campi_obbligatori(obj) = True Then
            a = False
            GoTo fine
        End If
        ' -1 is what contatore_record returns when it cannot read or advance the counter, so a
        ' failed counter stops here and never reaches the INSERT.
        If obj.id_banca = -1 Then
            MsgBox("Errore contatore", vbCritical, "DrateZo")
            a = False
            GoTo fine
        End If
        Dim meo_trans As OleDb.OleDbTransaction = Nothing
        Dim cnn As OleDb.OleDbConnection = Nothing
        Try

            cnn = New OleDb.OleDbConnection()
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()
            meo_trans = cnn.BeginTransaction
            Dim daticonn As OleDb.OleDbCommand
            daticonn = New OleDb.OleDbCommand
            daticonn.Connection = cnn
            query = "INSERT INTO banca (id_banca,descrizione_banca,iban,bic)" & _
            " VALUES (@id_banca,@descrizione_banca,@iban,bic)"
            ' OleDb binds parameters by position, not by name, so these calls follow the order of
            ' the VALUES list. The & "" turns a Nothing value into an empty string.
            aggiungi_parametro(daticonn, "@id_banca", OleDb.OleDbType.Integer, obj.id_banca)
            aggiungi_parametro(daticonn, "@descrizione_banca", OleDb.OleDbType.VarChar, obj.descrizione_banca & "")
            aggiungi_parametro(daticonn, "@iban", OleDb.OleDbType.VarChar, obj.iban & "")
            aggiungi_parametro(daticonn, "@bic", OleDb.OleDbType.VarChar, obj.bic & "")
            daticonn.CommandText = query
            daticonn.Transaction = meo_trans
            daticonn.ExecuteNonQuery()
            meo_trans.Commit()
            daticonn.Dispose()
            daticonn = Nothing
            meo_trans.Dispose()
            meo_trans = Nothing
            cnn.Close()
            cnn.Dispose()
            cnn = Nothing
            a = True
            conferma_inserimento()
        Catch ex As Exception
            ' meo_trans is still Nothing if Open or BeginTransaction failed, so only a transaction
            ' that was started is rolled back. The connection is disposed either way.
            If meo_trans IsNot Nothing Then meo_trans.Rollback()
            If cnn IsNot Nothing Then cnn.Dispose()
            a = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
fine:
        Return a
    End Function
    ''' <summary>
    ''' Same flow as inserimento_record, but rewrites descrizione_banca, iban and bic for the row
    ''' keyed by obj.id_banca; the key itself is never changed. The affected-row count is not
    ''' checked, so an id absent from the table commits an update of zero rows and still returns
    ''' True.
    ''' </summary>
    Public Function aggiornamento_record(obj As tabella_banche) As Boolean
        Dim a As Boolean = False
        If campi_obbligatori(obj) = True Then
            a = False
            GoTo fine
        End If

        Dim meo_trans As OleDb.OleDbTransaction = Nothing
        Try

            Dim cnn As OleDb.OleDbConnection
            cnn = New OleDb.OleDbConnection()
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()
            meo_trans = cnn.BeginTransaction
            Dim daticonn As OleDb.OleDbCommand
            daticonn = New OleDb.OleDbCommand
            daticonn.Connection = cnn
            query = "UPDATE banca SET descrizione_banca=@descrizione_banca," & _
            "iban=@iban,bic=@bic WHERE id_banca=@id_banca"
            aggiungi_parametro(daticonn, "@descrizione_banca", OleDb.OleDbType.VarChar, obj.descrizione_banca & "")
            aggiungi_parametro(daticonn, "@iban", OleDb.OleDbType.VarChar, obj.iban & "")
            aggiungi_parametro(daticonn, "@bic", OleDb.OleDbType.VarChar, obj.bic & "")
            ' Added last because @id_banca sits in the WHERE clause after the three SET
            ' placeholders, and OleDb matches parameters by position.
            aggiungi_parametro(daticonn, "@id_banca", OleDb.OleDbType.Integer, obj.id_banca)
            daticonn.CommandText = query
            daticonn.Transaction = meo_trans
            daticonn.ExecuteNonQuery()
            meo_trans.Commit()
            daticonn.Dispose()
            daticonn = Nothing
            meo_trans.Dispose()
            meo_trans = Nothing
            cnn.Close()
            cnn.Dispose()
            cnn = Nothing
            a = True
            conferma_aggiornamento()
        Catch ex As Exception
            If meo_trans IsNot Nothing Then meo_trans.Rollback()
            a = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
fine:
        Return a
    End Function
    ''' <summary>
    ''' Asks the user first and returns False without touching the database if the answer is No.
    ''' Only obj.id_banca is read and campi_obbligatori is not called, so an id that matches no row
    ''' still commits and returns True.
    ''' </summary>
    Public Function elimina_record(obj As tabella_banche) As Boolean
        Dim a As Boolean = False
        ' vbYesNo offers only Yes and No, so any answer other than vbNo goes on to the delete.
        Dim risposta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", vbYesNo, titolo_libreria)
        If risposta = vbNo Then
            a = False
            GoTo fine
        End If
        Dim meo_trans As OleDb.OleDbTransaction = Nothing
        Try

            Dim cnn As OleDb.OleDbConnection
            cnn = New OleDb.OleDbConnection()
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()
            meo_trans = cnn.BeginTransaction
            Dim daticonn As OleDb.OleDbCommand
            daticonn = New OleDb.OleDbCommand
            daticonn.Connection = cnn
            query = "DELETE FROM banca  WHERE id_banca=@id_banca"

            aggiungi_parametro(daticonn, "@id_banca", OleDb.OleDbType.Integer, obj.id_banca)
            daticonn.CommandText = query
            daticonn.Transaction = meo_trans
            daticonn.ExecuteNonQuery()
            meo_trans.Commit()
            daticonn.Dispose()
            daticonn = Nothing
            meo_trans.Dispose()
            meo_trans = Nothing
            cnn.Close()
            cnn.Dispose()
            cnn = Nothing
            a = True
        Catch ex As Exception
            If meo_trans IsNot Nothing Then meo_trans.Rollback()
            a = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
fine:
        Return a
    End Function
    ''' <summary>
    ''' Returns every row of banca in whatever order the provider gives, since there is no ORDER BY.
    ''' An empty table returns Nothing rather than an empty list, and so does any error, so callers
    ''' must test for Nothing before iterating.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_banche)
        Dim elenco As List(Of tabella_banche) = Nothing
        Dim cnn As OleDb.OleDbConnection = Nothing
        Dim rs As OleDb.OleDbDataReader = Nothing
        Try
            query = "SELECT id_banca,descrizione_banca,iban,bic FROM banca "
            cnn = New OleDb.OleDbConnection()
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()
            Dim dati As OleDb.OleDbCommand
            dati = New OleDb.OleDbCommand
            dati.Connection = cnn
            dati.CommandText = query
            rs = dati.ExecuteReader
            If rs.HasRows Then

                elenco = New List(Of tabella_banche)
                While rs.Read
                    Dim x As New tabella_banche
                    With x
                        ' id_banca takes the raw field value. The text columns go through
                        ' ToString, so a DBNull value becomes an empty string.
                        .id_banca = rs("id_banca")
                        .descrizione_banca = rs("descrizione_banca").ToString
                        .iban = rs("iban").ToString
                        .bic = rs("bic").ToString
                    End With
                    elenco.Add(x)
                    x = Nothing
                End While
            End If
            rs.Close()
            rs = Nothing
            dati.Dispose()
            dati = Nothing
            cnn.Close()
            cnn.Dispose()
            cnn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco = Nothing
            If rs IsNot Nothing Then rs.Close()
            If cnn IsNot Nothing Then cnn.Dispose()
        End Try
        Return elenco
    End Function
    ' serve per visualizzare le entrate le uscite e il saldo
    Public Function elenco_record1() As List(Of tabella_banche)
        ' GROUP BY makes each bank appear once, with tot as the sum of entrate minus the sum of
        ' uscite over its joined rows. For example, rows with entrate 500 and 300 and uscite 0 and
        ' 200 give 800 - 200 = 600.
        Dim elenco As List(Of tabella_banche) = Nothing
        Try
            query = "SELECT id_banca,descrizione_banca,iban,bic,SUM(entrate) - SUM(uscite) AS tot FROM banca " & _
            " LEFT JOIN riepilogo_scadenza_pagamento_documenti ON banca.id_banca=riepilogo_scadenza_pagamento_documenti.fkbanca" & _
            " GROUP BY id_banca,descrizione_banca,iban,bic"
            Dim cnn As OleDb.OleDbConnection
            cnn = New OleDb.OleDbConnection()
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()
            Dim dati As OleDb.OleDbCommand
            dati = New OleDb.OleDbCommand
            dati.Connection = cnn
            dati.CommandText = query
            Dim rs As OleDb.OleDbDataReader
            rs = dati.ExecuteReader
            If rs.HasRows Then

                elenco = New List(Of tabella_banche)
                While rs.Read
                    Dim x As New tabella_banche
                    With x
                        .id_banca = rs("id_banca")
                        .descrizione_banca = rs("descrizione_banca").ToString
                        .iban = rs("iban").ToString
                        .bic = rs("bic").ToString
                        ' A bank with no matching rows gets NULL sums from the LEFT JOIN, so tot
                        ' is DBNull. IsNumeric is then False and saldo_banca falls back to 0
                        ' instead of failing on the conversion.
                        If IsNumeric(rs("tot")) = True Then
                            .saldo_banca = rs("tot")
                        Else
                            .saldo_banca = 0
                        End If
                    End With
                    elenco.Add(x)
                    x = Nothing
                End While
            End If
            rs.Close()
            rs = Nothing
            dati.Dispose()
            dati = Nothing
            cnn.Close()
            cnn.Dispose()
            cnn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco = Nothing
        End Try
        Return elenco
    End Function

    ''' <summary>
    ''' Looks up one bank using only obj.id_banca and returns a new tabella_banche filled from that
    ''' row. Returns Nothing when no row matches or an error occurs; obj itself is not modified.
    ''' </summary>
    Public Function dettagli_record(obj As tabella_banche) As tabella_banche
        Dim x As tabella_banche = Nothing
        Try
            query = "SELECT id_banca,descrizione_banca,iban,bic FROM banca " & _
            " WHERE id_banca=@id_banca"
            Dim cnn As OleDb.OleDbConnection
            cnn = New OleDb.OleDbConnection()
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()
            Dim dati As OleDb.OleDbCommand
            dati = New OleDb.OleDbCommand
            aggiungi_parametro(dati, "@id_banca", OleDb.OleDbType.Integer, obj.id_banca)
            dati.Connection = cnn
            dati.CommandText = query
            Dim rs As OleDb.OleDbDataReader
            rs = dati.ExecuteReader
            If rs.HasRows Then
                ' id_banca is the primary key, so at most one row can match and a single Read is
                ' enough.
                rs.Read()
                x = New tabella_banche
                With x
                    .id_banca = rs("id_banca")
                    .descrizione_banca = rs("descrizione_banca").ToString
                    .iban = rs("iban").ToString
                    .bic = rs("bic").ToString
                End With

            End If
            rs.Close()
            rs = Nothing
            dati.Dispose()
            dati = Nothing
            cnn.Close()
            cnn.Dispose()
            cnn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            x = Nothing
        End Try
        Return x
    End Function

    ''' <summary>
    ''' Advances the counter kept in the indici row with idindice 13 and returns the new value, or
    ''' -1 on any failure. The read and the update share one transaction, so they commit or roll
    ''' back together. For example, numeroindice 41 is rewritten as 42 and 42 is returned.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim meo_trans As OleDb.OleDbTransaction = Nothing
        Dim numero As Integer
        Dim cnn As OleDb.OleDbConnection = Nothing
        Dim rs As OleDb.OleDbDataReader = Nothing
        Try
            numero = -1
            cnn = New OleDb.OleDbConnection()
            cnn.ConnectionString = stringa_di_connesione
            cnn.Open()
            meo_trans = cnn.BeginTransaction
            ' DIMI IL NUMERO ISTRUZIONE
            Dim dati As OleDb.OleDbCommand
            dati = New OleDb.OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=13"
            dati.Connection = cnn
            dati.CommandText = query
            dati.Transaction = meo_trans
            rs = dati.ExecuteReader
            Dim x As Integer = 0
            ' The result of Read is not checked. If the row is missing, the field access on the
            ' next line throws and the method returns -1 through the catch.
            rs.Read()
            x = rs("numeroindice")
            x = x + 1
            rs.Close()
            rs = Nothing
            Dim dati1 As OleDb.OleDbCommand
            dati1 = New OleDb.OleDbCommand
            ' x is an Integer, so the concatenated text always holds a plain number.
            query = "UPDATE indici SET numeroindice=" & x & " WHERE idindice=13"
            dati1.Connection = cnn
            dati1.CommandText = query
            dati1.Transaction = meo_trans
            dati1.ExecuteNonQuery()
            dati.Dispose()
            dati = Nothing
            dati1.Dispose()
            dati1 = Nothing
            meo_trans.Commit()
            meo_trans.Dispose()
            meo_trans = Nothing
            cnn.Dispose()
            cnn.Close()
            cnn = Nothing

            ' numero takes the new value only after the commit, so an exception at any earlier
            ' step leaves the -1 set at the start.
            numero = x

        Catch ex As Exception
            If rs IsNot Nothing Then rs.Close()
            If meo_trans IsNot Nothing Then meo_trans.Rollback() : meo_trans.Dispose()
            meo_trans = Nothing
            If cnn IsNot Nothing Then cnn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            numero = -1
        End Try
        Return numero
    End Function
End Class
