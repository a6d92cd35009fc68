' Reads and writes the citta_comuni table (postal code, city, province and two code columns)
' through OLE DB, turning each row into a tabella_citta_comuni object. Each method opens its own
' connection from the string given to the constructor, runs its statement and releases the
' connection, so nothing stays open between calls. Inserts, updates, deletes and the counter run
' inside a transaction that is committed after the statement and rolled back if a step throws.
' inserimento_record refuses an id of -1, the value contatore_record returns when it fails. Errors
' reach the user as a message box, and the method then returns False, Nothing or -1.
Imports System.Data.OleDb

Public Class manager_tabella_citta_comuni

    ''' <summary>
    ''' Holds the SQL text of the current call only; each method overwrites it before use, so
    ''' nothing carries over from one call to the next.
    ''' </summary>
    Private query As String
    Private stringa_di_connesione As String

    ''' <summary>
    ''' Only stores the connection string; no connection is opened until a method runs.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    'crea tabella
    Public Function crea_tabella() As Boolean
        ' Returns True only when the CREATE TABLE ran; any error, for example from a table that
        ' already exists, returns False without the message box the other methods show.
        crea_tabella = False
        Dim myconnection As New OleDbConnection
        Try
            query = "CREATE TABLE citta_comuni (id_citta_comune INTEGER,cap VARCHAR(50),citta VARCHAR(250),prov VARCHAR(50),CodFisco VARCHAR(255),istat VARCHAR(255))"
            myconnection.ConnectionString = stringa_di_connesione
            myconnection.Open()
            Dim mycommand As New OleDbCommand(query, myconnection)
            mycommand.ExecuteNonQuery()
            mycommand = Nothing
            myconnection.Close()
            myconnection = Nothing
            crea_tabella = True
        Catch ex As Exception
            If myconnection IsNot Nothing Then myconnection.Dispose()
            crea_tabella = False
        End Try
        Return crea_tabella
    End Function


    'inserimento record
    Public Function inserimento_record(ByVal obj As tabella_citta_comuni) As Boolean
        inserimento_record = False
        ' -1 is the value contatore_record returns on failure, so a record carrying it is rejected
        ' before any database work.
        If obj.id_citta_comuni = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            inserimento_record = False
        Else
            Dim mytransaction As OleDbTransaction = Nothing
            Dim myconnection As New OleDbConnection
            Try
                myconnection.ConnectionString = stringa_di_connesione
                myconnection.Open()
                mytransaction = myconnection.BeginTransaction
                Dim mycommand As New OleDbCommand
                mycommand.Connection = myconnection
                ' OLE DB binds these placeholders by position, not by name, so the parameters are
                ' added in the same order as the columns in the statement.
                query = "INSERT INTO citta_comuni (id_citta_comune,cap,citta,prov,CodFisco,istat) VALUES (@id_citta_comune,@cap,@citta,@prov,@CodFisco,@istat)"
                aggiungi_parametro(mycommand, "@id_citta_comune", OleDbType.Integer, CStr(obj.id_citta_comuni))
                ' Concatenating "" turns a property left as Nothing into an empty string, so an
                ' unset field is stored as empty text.
                aggiungi_parametro(mycommand, "@cap", OleDbType.VarChar, obj.cap & "")
                aggiungi_parametro(mycommand, "@citta", OleDbType.VarChar, obj.citta & "")
                aggiungi_parametro(mycommand, "@prov", OleDbType.VarChar, obj.prov & "")
                aggiungi_parametro(mycommand, "@CodFisco", OleDbType.VarChar, obj.codice_fisco & "")
                aggiungi_parametro(mycommand, "@istat", OleDbType.VarChar, obj.codice_istat & "")
                mycommand.CommandText = query
                mycommand.Transaction = mytransaction
                mycommand.ExecuteNonQuery()
                ' The commit comes only after ExecuteNonQuery succeeds; if the insert throws, the
                ' Catch rolls back the open transaction, so no partial row remains.
                mytransaction.Commit()
                mycommand.Dispose()
                mycommand = Nothing
                mytransaction.Dispose()
                mytransaction = Nothing
                myconnection.Close()
                myconnection.Dispose()
                myconnection = Nothing
                inserimento_record = True
            Catch ex As Exception
                ' mytransaction is still Nothing if Open or BeginTransaction failed, and it is set
                ' back to Nothing after a successful commit, so a rollback runs only on a live,
                ' uncommitted transaction.
                If mytransaction IsNot Nothing Then mytransaction.Rollback()
                If myconnection IsNot Nothing Then myconnection.Dispose()
                inserimento_record = False
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
            End Try
        End If
        Return inserimento_record
    End Function

    'aggiornamento record
    Public Function aggiornamento_record(ByVal obj As tabella_citta_comuni) As Boolean
        aggiornamento_record = False
        Dim mytransaction As OleDbTransaction = Nothing
        Dim myconnection As New OleDbConnection
        Try
            myconnection.ConnectionString = stringa_di_connesione
            myconnection.Open()
            mytransaction = myconnection.BeginTransaction
            Dim mycommand As New OleDbCommand
            mycommand.Connection = myconnection
            query = "UPDATE citta_comuni SET cap=@cap,citta=@citta,prov=@prov,CodFisco=@CodFisco,istat=@istat WHERE id_citta_comune=@id_citta_comune"
            aggiungi_parametro(mycommand, "@cap", OleDbType.VarChar, obj.cap & "")
            aggiungi_parametro(mycommand, "@citta", OleDbType.VarChar, obj.citta & "")
            aggiungi_parametro(mycommand, "@prov", OleDbType.VarChar, obj.prov & "")
            aggiungi_parametro(mycommand, "@CodFisco", OleDbType.VarChar, obj.codice_fisco & "")
            aggiungi_parametro(mycommand, "@istat", OleDbType.VarChar, obj.codice_istat & "")
            ' The id is bound last because its placeholder comes last in the UPDATE; an id that
            ' matches no row updates nothing and still returns True.
            aggiungi_parametro(mycommand, "@id_citta_comune", OleDbType.Integer, CStr(obj.id_citta_comuni))
            mycommand.CommandText = query
            mycommand.Transaction = mytransaction
            mycommand.ExecuteNonQuery()
            mytransaction.Commit()
            mycommand.Dispose()
            mycommand = Nothing
            mytransaction.Dispose()
            mytransaction = Nothing
            myconnection.Close()
            myconnection.Dispose()
            myconnection = Nothing
            aggiornamento_record = True
        Catch ex As Exception
            If mytransaction IsNot Nothing Then mytransaction.Rollback()
            If myconnection IsNot Nothing Then myconnection.Dispose()
            aggiornamento_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return aggiornamento_record
    End Function

    'elimina record
    Public Function elimina_record(ByVal obj As tabella_citta_comuni) As Boolean
        elimina_record = False
        Dim risposta As Integer
        ' Asks for confirmation before anything is deleted, with titolo_libreria as the dialog
        ' title.
        risposta = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' Declining returns False without opening the database.
        If risposta = MsgBoxResult.No Then
            elimina_record = False
            Return elimina_record
        End If
        Dim mytransaction As OleDbTransaction = Nothing
        Dim myconnection As New OleDbConnection
        Try
            myconnection.ConnectionString = stringa_di_connesione
            myconnection.Open()
            mytransaction = myconnection.BeginTransaction
            Dim mycommand As New OleDbCommand
            mycommand.Connection = myconnection
            query = "DELETE FROM citta_comuni "
            query = query & " WHERE id_citta_comune=@id_citta_comune "
            aggiungi_parametro(mycommand, "@id_citta_comune", OleDbType.Integer, CStr(obj.id_citta_comuni))
            mycommand.CommandText = query
            mycommand.Transaction = mytransaction
            ' Deletes by id only; an id that matches no row deletes nothing and the method still
            ' reports True.
            mycommand.ExecuteNonQuery()
            mytransaction.Commit()
            mycommand.Dispose()
            mycommand = Nothing
            mytransaction.Dispose()
            mytransaction = Nothing
            myconnection.Close()
            myconnection.Dispose()
            myconnection = Nothing
            elimina_record = True
        Catch ex As Exception
            If mytransaction IsNot Nothing Then mytransaction.Rollback()
            If myconnection IsNot Nothing Then myconnection.Dispose()
            elimina_record = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return elimina_record
    End Function

    'elenco record
    Public Function elenco_record(ByVal valore As String, _
                                  ByVal tipo_di_ricerca As cerca_per, _
                                  ByVal tipo_di_voci As voci) As List(Of tabella_citta_comuni)
        elenco_record = Nothing
        Dim myconnection As New OleDbConnection
        Dim myreader As OleDbDataReader = Nothing
        Try
            ' CodFisco is not selected here, so the records in this list leave codice_fisco unset;
            ' only dettagli_record reads it.
            query = "SELECT id_citta_comune,cap,citta,prov,istat FROM citta_comuni "
            myconnection.ConnectionString = stringa_di_connesione
            myconnection.Open()
            Dim mycommand As New OleDbCommand
            ' The chosen column gets a LIKE filter whose % wildcards follow tipo_di_voci: with
            ' valore "10", iniziano binds "10%", contegono "%10%" and finiscono "%10".
            Select Case tipo_di_ricerca
                Case cerca_per.cap
                    query = query & " WHERE cap LIKE @cap"
                    Select Case tipo_di_voci
                        Case voci.iniziano
                            aggiungi_parametro(mycommand, "@cap", OleDbType.VarChar, valore & "%")
                        Case voci.contegono
                            aggiungi_parametro(mycommand, "@cap", OleDbType.VarChar, "%" & valore & "%")
                        Case voci.finiscono
                            aggiungi_parametro(mycommand, "@cap", OleDbType.VarChar, "%" & valore)
                    End Select
                Case cerca_per.citta
                    query = query & " WHERE citta LIKE @citta"
                    Select Case tipo_di_voci
                        Case voci.iniziano
                            aggiungi_parametro(mycommand, "@citta", OleDbType.VarChar, valore & "%")
                        Case voci.contegono
                            aggiungi_parametro(mycommand, "@citta", OleDbType.VarChar, "%" & valore & "%")
                        Case voci.finiscono
                            aggiungi_parametro(mycommand, "@citta", OleDbType.VarChar, "%" & valore)
                    End Select
                Case cerca_per.prov
                    query = query & " WHERE prov LIKE @prov"
                    Select Case tipo_di_voci
                        Case voci.iniziano
                            aggiungi_parametro(mycommand, "@prov", OleDbType.VarChar, valore & "%")
                        Case voci.contegono
                            aggiungi_parametro(mycommand, "@prov", OleDbType.VarChar, "%" & valore & "%")
                        Case voci.finiscono
                            aggiungi_parametro(mycommand, "@prov", OleDbType.VarChar, "%" & valore)
                    End Select
            End Select
            ' Rows always come back sorted by city name, whatever column was searched.
            query = query & " ORDER BY citta"
            mycommand.Connection = myconnection
            mycommand.CommandText = query
            myreader = mycommand.ExecuteReader
            ' When no row matches, the result stays Nothing rather than an empty list, so callers
            ' get the same value for no rows as for an error.
            If myreader.HasRows Then
                Dim elenco As New List(Of tabella_citta_comuni)
                Do While myreader.Read
                    Dim record As New tabella_citta_comuni
                    With record
                        ' CInt throws on a null id, which sends control to the Catch and discards
                        ' every row read so far.
                        .id_citta_comuni = CInt(myreader("id_citta_comune"))
                        .cap = myreader("cap").ToString
                        .citta = myreader("citta").ToString
                        .prov = myreader("prov").ToString
                        .codice_istat = myreader("istat").ToString
                    End With
                    elenco.Add(record)
                    record = Nothing
                Loop
                elenco_record = elenco
            End If
            myreader.Close()
            myreader = Nothing
            mycommand.Dispose()
            mycommand = Nothing
            myconnection.Close()
            myconnection.Dispose()
            myconnection = Nothing
        Catch ex As Exception
            If myreader IsNot Nothing Then myreader.Close()
            If myconnection IsNot Nothing Then myconnection.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            elenco_record = Nothing
        End Try
        Return elenco_record
    End Function
    ''' <summary>
    ''' Selects the column that elenco_record filters with LIKE.
    ''' </summary>
    Public Enum cerca_per
        cap = 0
        citta = 1
        prov = 2
    End Enum
    ''' <summary>
    ''' Selects where valore must appear in that column: at the start, anywhere, or at the end.
    ''' </summary>
    Public Enum voci
        iniziano = 0
        contegono = 1
        finiscono = 2
    End Enum

    'dettagli record
    Public Function dettagli_record(ByVal obj As tabella_citta_comuni) As tabella_citta_comuni
        dettagli_record = Nothing
        Dim myconnection As New OleDbConnection
        Dim myreader As OleDbDataReader = Nothing
        Try
            ' The id is the only filter; if several rows share it, only the first row read is
            ' returned, and no matching row leaves the result as Nothing.
            query = "SELECT id_citta_comune,cap,citta,prov,CodFisco,istat FROM citta_comuni "
            query = query & " WHERE id_citta_comune=@id_citta_comune"
            myconnection.ConnectionString = stringa_di_connesione
            myconnection.Open()
            Dim mycommand As New OleDbCommand
            aggiungi_parametro(mycommand, "@id_citta_comune", OleDbType.Integer, CStr(obj.id_citta_comuni))
            mycommand.Connection = myconnection
            mycommand.CommandText = query
            myreader = mycommand.ExecuteReader
            If myreader.HasRows Then
                myreader.Read()
                Dim record As New tabella_citta_comuni
                With record
                    .id_citta_comuni = CInt(myreader("id_citta_comune"))
                    .cap = myreader("cap").ToString
                    .citta = myreader("citta").ToString
                    .prov = myreader("prov").ToString
                    .codice_fisco = myreader("CodFisco").ToString
                    .codice_istat = myreader("istat").ToString
                End With
                dettagli_record = record
                record = Nothing
            End If
            myreader.Close()
            myreader = Nothing
            mycommand.Dispose()
            mycommand = Nothing
            myconnection.Close()
            myconnection.Dispose()
            myconnection = Nothing
        Catch ex As Exception
            If myreader IsNot Nothing Then myreader.Close()
            If myconnection IsNot Nothing Then myconnection.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            dettagli_record = Nothing
        End Try
        Return dettagli_record
    End Function

    'contatore
    Public Function contatore_record(ByVal anno As Integer) As Integer
        ' Reads the counter stored in the indici row whose idindice is 17, adds one, writes it
        ' back and returns the new value, so a stored 41 becomes 42 and 42 is returned; the read
        ' and the update share one transaction.
        Dim mytransaction As OleDbTransaction = Nothing
        Dim myconnection As New OleDbConnection
        Dim myreader As OleDbDataReader = Nothing
        Try
            contatore_record = -1
            'creo la connessione al database ed apro la connessione
            myconnection.ConnectionString = stringa_di_connesione
            myconnection.Open()
            mytransaction = myconnection.BeginTransaction
            'creo una relazione di comando da associare alla transazione
            Dim mycommand As New OleDbCommand
            'creo la query di ricerca
            query = "SELECT * FROM indici WHERE idindice=17"
            'associo la query alla connessione
            mycommand.Connection = myconnection
            mycommand.CommandText = query
            mycommand.Transaction = mytransaction
            'apro il recordset
            myreader = mycommand.ExecuteReader()
            Dim contatore As Integer = 0
            Dim record_ok As Boolean = myreader.Read
            ' If that row is absent, Read has no current row and this line throws, so the Catch
            ' rolls back and the method returns -1.
            contatore = CInt(myreader("numeroindice"))
            'incremento il contatore
            contatore = contatore + 1
            'chiudo il recordset
            myreader.Close()
            myreader = Nothing
            'creo la query di aggiornamento
            Dim myupdate As New OleDbCommand
            ' contatore is an Integer, so the text placed into the statement is only its digits.
            query = "UPDATE indici SET numeroindice=" & contatore & " WHERE idindice=17"
            myupdate.Connection = myconnection
            myupdate.CommandText = query
            myupdate.Transaction = mytransaction
            myupdate.ExecuteNonQuery()
            mycommand.Dispose()
            mycommand = Nothing
            myupdate.Dispose()
            myupdate = Nothing
            ' The commit follows the update, so a failure at any earlier step leaves the stored
            ' counter unchanged.
            mytransaction.Commit()
            mytransaction.Dispose()
            mytransaction = Nothing
            myconnection.Dispose()
            myconnection.Close()
            myconnection = Nothing
            'tutto ok -> torno il contatore
            contatore_record = contatore
        Catch ex As Exception
            ' On any failure the open reader is closed and the transaction rolled back, so the
            ' counter does not advance, and -1, the id inserimento_record rejects, is returned.
            If myreader IsNot Nothing Then myreader.Close()
            If mytransaction IsNot Nothing Then
                mytransaction.Rollback()
                mytransaction.Dispose()
            End If
            mytransaction = Nothing
            If myconnection IsNot Nothing Then myconnection.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            contatore_record = -1
        End Try
        Return contatore_record
    End Function


End Class
