' Reads and writes two tables, porto and riepilogo_iva_documenti, through OleDb, plus a shared
' counter row in indici. Each table has a manager class and a plain data class. The manager gets a
' connection string in its constructor. Each method opens a new connection from it, runs one or
' more parameterised commands (writes inside a transaction), then closes the connection. Failures
' are reported to the user with MsgBox and turned into a return value: False, Nothing or -1.
' Callers fill a data object, pass it to a manager method, and get back a success flag, one record
' or a list.
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class manager_tabella_testata_documenti
    ''' <summary>
    ''' The values are explicitly 0, 1 and 2, so any code that stores or compares them as integers
    ''' depends on these exact numbers.
    ''' </summary>
    Enum tipo_allegati
        allegati_si = 0
        allegati_no = 1
        entrambi = 2
    End Enum

End Class
'Inzio gestione tabella porto
Public Class manager_tabella_porto
    ''' <summary>
    ''' Shared scratch field: every method reassigns query before building its command, so the value
    ''' left over from a previous call means nothing.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once by the constructor and read by every method to open a fresh OleDbConnection; no
    ''' connection is kept open between calls.
    ''' </summary>
    Private stringa_di_connesione As String
    ''' <summary>
    ''' The string is stored without checks, so a bad connection string only fails at the first Open
    ''' inside a method, where that method's Catch handles it.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Returns True when validation fails, which is the reverse of the usual sense. Insert and
    ''' update stop on True. It checks id first and returns at the first problem, so only one
    ''' message box appears even when both fields are missing.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_porto) As Boolean
        Dim errore As Boolean = False
        ' An id of 0 counts as missing, because 0 is the Integer default of an unset
        ' tabella_porto. Zero can therefore never be stored as a key through insert or update.
        If (obj.id_porto = 0) Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            errore = True
            Return errore
        End If
        ' In VB a Nothing string compares equal to "", so a description that was never assigned is
        ' rejected here too.
        If (obj.descrizione_porto = "") Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            errore = True
            Return errore
        End If
        Return errore
    End Function
    ''' <summary>
    ''' Runs the DDL once on a new connection. Any exception, for example when CREATE TABLE fails,
    ''' is swallowed without a message and yields False. YESNO is the Access SQL boolean type.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim flag As Boolean = False
        Dim cn As New OleDbConnection
        Try
            'Definisco la query di creazione tabella
            query = "CREATE TABLE porto " & _
            "(id_porto INTEGER PRIMARY KEY," & _
            "descrizione_porto VARCHAR(50)," & _
            "ppred YESNO)"

            Dim cmd As OleDbCommand
            'Apro la connessione
            cn.ConnectionString = stringa_di_connesione
            ' Open sits inside the Try, so a bad connection string also ends in the Catch and
            ' returns False rather than throwing to the caller.
            cn.Open()
            'Instanzio l'oggetto comando
            cmd = New OleDbCommand(query, cn)
            'Eseguo il comando
            cmd.ExecuteNonQuery()
            'Chiudo ed elimino il comando e la connessione
            cmd = Nothing
            cn.Close()
            cn = Nothing
            flag = True
        Catch ex As Exception
            ' cn is still set on the failure path, so the connection is released even when the
            ' command threw after Open.
            If cn IsNot Nothing Then cn.Dispose()
            flag = False
        End Try
        Return flag
    End Function
    ''' <summary>
    ''' Validates first. It then inserts one row inside a transaction, returns True on commit and
    ''' reports any database error with a message box, returning False.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_porto) As Boolean
        'Variabile di controllo
        Dim flag As Boolean = False
        'Controllo campi obbligatori
        If (campi_obbligatori(obj)) Then
            flag = False
            Return flag
        End If

        ' Declared outside the Try and initialised to Nothing so the Catch can test which objects
        ' were actually created before the failure.
        Dim txn As OleDbTransaction = Nothing
        Dim cmd As OleDbCommand = Nothing
        Dim cn As New OleDbConnection
        Try
            'Dichiarazione variabili

            'Apertura connessione e transazione
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            ' The transaction must be attached to the command before ExecuteNonQuery; OleDb
            ' refuses to execute a command on a connection with a pending transaction unless the
            ' command carries it.
            txn = cn.BeginTransaction
            cmd = New OleDbCommand
            'Istanza dell'oggeto comando associato alla connessione
            cmd.Connection = cn
            'Definisco la query
            query = "INSERT INTO porto" &
            " (id_porto,descrizione_porto,ppred)" & _
            " VALUES" & _
            " (@id_porto,@descrizione_porto,@ppred)"
            'Creo i parametri della query
            aggiungi_parametro(cmd, "@id_porto", OleDbType.Integer, obj.id_porto)
            ' Concatenating "" turns a Nothing description into an empty string. The parameter
            ' therefore never receives Nothing, although campi_obbligatori has already rejected
            ' empty text.
            aggiungi_parametro(cmd, "@descrizione_porto", OleDbType.VarChar, obj.descrizione_porto & "")
            ' Nothing here clears ppred on other rows, so several rows can be flagged;
            ' record_predefinito then returns whichever one the reader yields first.
            aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, obj.predfinito)
            'Assegnazione del parametro al testo della query associato al comando
            cmd.CommandText = query
            'Assegnazione della transazione al comando
            cmd.Transaction = txn
            'Esecuzione del comando
            cmd.ExecuteNonQuery()
            'Commit della transazione
            txn.Commit()
            'Dispose delle variabili e dichiarazione di NOTHING
            cmd.Dispose()
            cmd = Nothing
            txn.Dispose()
            txn = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            flag = True
            ' Reached only after commit and after the connection is closed, so it runs once per
            ' stored row.
            conferma_inserimento()
        Catch ex As Exception
            ' Rollback runs before the connection is disposed, so a failed INSERT leaves the table
            ' unchanged.
            If txn IsNot Nothing Then txn.Rollback()
            If cmd IsNot Nothing Then cmd.Dispose()
            If cn IsNot Nothing Then cn.Dispose()
            flag = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
        'Esito inserimento record
        Return flag
    End Function
    ''' <summary>
    ''' Same validation and transaction pattern as inserimento_record. The row is matched by
    ''' id_porto, and its description and default flag are overwritten. The method returns True even
    ''' when no row has that id, because the affected-row count is not checked.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_porto) As Boolean
        'Variabile di controllo
        Dim flag As Boolean = False
        'Controllo campi obbligatori
        If (campi_obbligatori(obj)) Then
            flag = False
            Return flag
        End If
        Dim txn As OleDbTransaction = Nothing
        Dim cmd As OleDbCommand = Nothing
        Dim cn As New OleDbConnection
        Try

            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            txn = cn.BeginTransaction
            cmd = New OleDbCommand
            cmd.Connection = cn
            'Definisco la query
            query = "UPDATE porto" & _
            " SET" & _
            " descrizione_porto=@descrizione_porto," & _
            "ppred=@ppred" & _
            " WHERE id_porto=@id_porto"
            'Creo i parametri della query
            aggiungi_parametro(cmd, "@descrizione_porto", OleDbType.VarChar, obj.descrizione_porto & "")
            ' OleDb binds parameters by position, not by name. The calls therefore follow the
            ' order of the placeholders in the UPDATE text: description, then flag, then id last
            ' for the WHERE clause.
            aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, obj.predfinito)
            aggiungi_parametro(cmd, "@id_porto", OleDbType.Integer, obj.id_porto)
            'Assegnazione del parametro al testo della query associato al comando
            cmd.CommandText = query
            'Assegnazione della transazione al comando
            cmd.Transaction = txn
            'Esecuzione del comando
            cmd.ExecuteNonQuery()
            'Commit della transazione
            txn.Commit()
            'Dispose delle variabili e dichiarazione di NOTHING
            cmd.Dispose()
            cmd = Nothing
            txn.Dispose()
            txn = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            flag = True
            ' Reached only after a successful commit, which may have changed zero rows.
            conferma_aggiornamento()
        Catch ex As Exception
            If txn IsNot Nothing Then txn.Rollback()
            If cmd IsNot Nothing Then cmd.Dispose()
            If cn IsNot Nothing Then cn.Dispose()
            flag = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return flag
    End Function
    ''' <summary>
    ''' Asks for confirmation and then deletes by id_porto alone; the other fields of obj are
    ''' ignored.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_porto) As Boolean
        Dim flag As Boolean = False
        Dim risposta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' With MsgBoxStyle.YesNo the only answers are Yes and No, so any answer other than No goes
        ' on to delete.
        If risposta = MsgBoxResult.No Then
            flag = False
            Return flag
        End If
        Dim txn As OleDbTransaction = Nothing
        Dim cmd As OleDbCommand = Nothing
        Dim cn As New OleDbConnection
        Try

            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            txn = cn.BeginTransaction
            cmd = New OleDbCommand
            cmd.Connection = cn
            'Definisco la query
            query = "DELETE FROM porto " & _
            " WHERE id_porto=@id_porto"
            'Creo i parametri della query
            aggiungi_parametro(cmd, "@id_porto", OleDbType.Integer, obj.id_porto)
            'Assegnazione del parametro al testo della query associato al comando
            cmd.CommandText = query
            'Assegnazione della transazione al comando
            cmd.Transaction = txn
            'Esecuzione del comando
            cmd.ExecuteNonQuery()
            'Commit della transazione
            txn.Commit()
            'Dispose delle variabili e dichiarazione di NOTHING
            cmd.Dispose()
            cmd = Nothing
            txn.Dispose()
            txn = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            ' True means the DELETE committed, not that a row existed. Deleting an unknown id also
            ' returns True.
            flag = True
        Catch ex As Exception
            If txn IsNot Nothing Then txn.Rollback()
            If cmd IsNot Nothing Then cmd.Dispose()
            If cn IsNot Nothing Then cn.Dispose()
            flag = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return flag
    End Function
    ''' <summary>
    ''' Returns every row in reader order. It returns Nothing both when the table is empty and on
    ''' error, so callers must test for Nothing rather than for Count = 0.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_porto)
        Dim elenco As List(Of tabella_porto) = Nothing
        Try
            query = "SELECT id_porto,descrizione_porto,ppred" & _
            " FROM porto "
            Dim cn As New OleDbConnection
            'Apertura connessione
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            'Istanza oggetto comando e assegnazione del testo della query
            Dim cmd As New OleDbCommand
            cmd.Connection = cn
            cmd.CommandText = query
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            ' The list is only created when rows exist. This is why an empty table gives Nothing
            ' instead of an empty list.
            If dr.HasRows Then
                elenco = New List(Of tabella_porto)
                While (dr.Read)
                    Dim obj As New tabella_porto
                    With obj
                        ' The Object returned by the reader is converted implicitly. A NULL id or
                        ' ppred (DBNull) cannot be converted to Integer or Boolean, so it throws
                        ' and the whole call returns Nothing.
                        .id_porto = dr("id_porto")
                        ' ToString turns a NULL description into "" instead of failing.
                        .descrizione_porto = dr("descrizione_porto").ToString
                        .predfinito = dr("ppred")
                    End With
                    elenco.Add(obj)
                    obj = Nothing
                End While
            End If
            'Dispose delle variabili
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            ' Any row that fails to convert discards the rows already read; the caller gets
            ' Nothing, not a partial list.
            Return Nothing
        End Try
        Return elenco
    End Function
    Public Function record_predefinito() As tabella_porto
        Dim obj As tabella_porto = Nothing
        Try
            query = "SELECT id_porto,descrizione_porto,ppred" & _
            " FROM porto " & _
            " WHERE ppred=@ppred"
            Dim cn As New OleDbConnection
            'Apertura connessione
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            'Istanza oggetto comando e assegnazione del testo della query
            Dim cmd As New OleDbCommand
            ' Parameters can be added before Connection and CommandText are set; they are only
            ' bound at ExecuteReader.
            aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, True)
            cmd.Connection = cn
            cmd.CommandText = query
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            If (dr.HasRows) Then
                ' Only the first matching row is read. If several rows have ppred True, the others
                ' are ignored.
                dr.Read()
                obj = New tabella_porto
                With obj
                    .id_porto = dr("id_porto")
                    .descrizione_porto = dr("descrizione_porto").ToString
                    .predfinito = dr("ppred")
                End With
            End If
            'Dispose delle variabili
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            Return Nothing
        End Try
        Return obj
    End Function
    ''' <summary>
    ''' Only obj.id_porto is used as the key; a new tabella_porto is filled from the database. The
    ''' input object is never modified, and Nothing is returned when the id is not found.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_porto) As tabella_porto
        Dim record As tabella_porto = Nothing
        Try
            query = "SELECT id_porto,descrizione_porto,ppred" & _
           " FROM porto " & _
           " WHERE id_porto=@id_porto"
            Dim cn As New OleDbConnection
            'Apertura connessione
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            'Istanza oggetto comando e assegnazione del testo della query
            Dim cmd As New OleDbCommand
            ' A Nothing obj makes this line throw, so the Catch shows a message and Nothing is
            ' returned.
            aggiungi_parametro(cmd, "@id_porto", OleDbType.Integer, obj.id_porto)
            cmd.Connection = cn
            cmd.CommandText = query
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            If dr.HasRows Then
                dr.Read()
                record = New tabella_porto
                With record
                    .id_porto = dr("id_porto")
                    .descrizione_porto = dr("descrizione_porto").ToString
                    .predfinito = dr("ppred")
                End With
            End If
            'Dispose delle variabili
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            Return Nothing
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Reads numeroindice from the indici row with idindice 36, adds one, writes the new value back
    ''' and returns it. For example, a stored 7 becomes 8 in the table and 8 is returned. It returns
    ''' -1 on any failure.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim ris As Integer
        Dim txn As OleDbTransaction = Nothing
        Dim cn As New OleDbConnection
        Dim dr As OleDbDataReader = Nothing
        Try
            ' Set before any database work so that every failure path reports -1, which is never
            ' produced by a successful increment from a non-negative counter.
            ris = -1
            Dim cmd, cmdiq As OleDbCommand
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            txn = cn.BeginTransaction
            cmd = New OleDbCommand
            ' Both the SELECT and the UPDATE use the same transaction. The read and the write are
            ' committed together, or both are rolled back.
            query = "SELECT * FROM indici WHERE idindice=36"
            cmd.Connection = cn
            cmd.CommandText = query
            cmd.Transaction = txn
            dr = cmd.ExecuteReader
            Dim contatore As Integer = 0
            ' If row 36 does not exist, Read returns False and the next line throws on the empty
            ' reader. The method then rolls back and returns -1.
            dr.Read()
            contatore = dr("numeroindice")
            ' Overflows if the stored value is already Integer.MaxValue; that exception also ends
            ' in the Catch and returns -1.
            contatore = contatore + 1
            dr.Close()
            dr = Nothing
            cmdiq = New OleDbCommand
            ' contatore is an Integer, so only its decimal digits are placed into the SQL text;
            ' this statement uses no parameter.
            query = "UPDATE indici" & _
            " SET numeroindice=" & contatore & _
            " WHERE idindice=36"
            cmdiq.Connection = cn
            cmdiq.CommandText = query
            cmdiq.Transaction = txn
            cmdiq.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            cmdiq.Dispose()
            cmdiq = Nothing
            ' The commit happens only after the UPDATE has succeeded, so a failed write leaves the
            ' old counter value in the table.
            txn.Commit()
            txn.Dispose()
            txn = Nothing
            cn.Dispose()
            cn.Close()
            cn = Nothing
            ris = contatore
        Catch ex As Exception
            ' The reader must be closed before Rollback can run on the same connection; the Catch
            ' closes it first if the failure happened while reading.
            If dr IsNot Nothing Then dr.Close()
            If txn IsNot Nothing Then
                txn.Rollback()
                txn.Dispose()
                txn = Nothing
            End If
            If cn IsNot Nothing Then cn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            Return -1
        End Try
        Return ris
    End Function
End Class

''' <summary>
''' Holds one porto row. Unset fields keep their defaults (id 0, description Nothing, flag False),
''' and campi_obbligatori treats the first two of these as missing.
''' </summary>
Public Class tabella_porto
    Private pid As Integer
    Private pdesc As String
    Private ppred As Boolean

    ''' <summary>
    ''' Exposes the field ppred, which the manager maps to the database column of the same name.
    ''' </summary>
    Public Property predfinito() As Boolean
        Get
            Return ppred
        End Get
        Set(ByVal value As Boolean)
            ppred = value
        End Set
    End Property
    Public Property descrizione_porto() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property
    Public Property id_porto() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
'Inzio gestione tabella riepilogo iva documenti
Public Class manager_tabella_riepilogo_iva_documenti
    ''' <summary>
    ''' Reassigned before use in every method, as in manager_tabella_porto.
    ''' </summary>
    Private query As String
    Private stringa_di_connesione As String
    Public Sub New(ByVal connection_string As String)
        ' Stored without checks; each method opens its own connection with it.
        stringa_di_connesione = connection_string
    End Sub
    'Elimina anno esercizio
    Public Function elimina_anno_esercizio(ByVal anno_esercizio As Integer) As Boolean
        ' Deletes every summary row for the given year, for all headers at once, in one
        ' transaction. It returns True when the commit succeeds, even if no row matched.
        Dim flag As Boolean = False
        Dim txn As OleDbTransaction = Nothing
        Dim cn As New OleDbConnection
        cn.ConnectionString = stringa_di_connesione
        ' Open happens before the Try, so a failing connection raises to the caller instead of
        ' being shown in a message box.
        cn.Open()
        Try
            Dim cmd As OleDbCommand
            txn = cn.BeginTransaction
            cmd = New OleDbCommand
            cmd.Connection = cn
            'Definisco la query
            query = "DELETE FROM riepilogo_iva_documenti " & _
            " WHERE anno=@anno"
            'Creo i parametri della query
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, anno_esercizio)
            'Assegnazione del parametro al testo della query associato al comando
            cmd.CommandText = query
            'Assegnazione della transazione al comando
            cmd.Transaction = txn
            'Esecuzione del comando
            cmd.ExecuteNonQuery()
            'Commit della transazione
            txn.Commit()
            'Dispose delle variabili e dichiarazione di NOTHING
            cmd.Dispose()
            cmd = Nothing
            txn.Dispose()
            txn = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            flag = True
        Catch ex As Exception
            txn.Rollback()
            cn.Close()
            cn.Dispose()
            cn = Nothing
            flag = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return flag
    End Function
    ''' <summary>
    ''' The table has no primary key. Rows for a document are found by fk_testata together with
    ''' anno, and that is how inserimento_record and elenco_record select them.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim flag As Boolean = False
        Dim cn As New OleDbConnection
        Try
            query = "CREATE TABLE riepilogo_iva_documenti " & _
            "(fk_testata INTEGER ," & _
            "fk_iva INTEGER," & _
            "codice_iva VARCHAR(50)," & _
            "descrizione_iva VARCHAR(250)," & _
            "iva VARCHAR(50)," & _
            "totale_imponibile DOUBLE," & _
            "totale_imposta DOUBLE," & _
            "anno INTEGER)"
            Dim cmd As OleDbCommand
            cn.ConnectionString = stringa_di_connesione
            cn.Open()
            cmd = New OleDbCommand(query, cn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            cn.Close()
            cn = Nothing
            flag = True
        Catch ex As Exception
            If cn IsNot Nothing Then cn.Dispose()
            flag = False
        End Try
        Return flag
    End Function
    ''' <summary>
    ''' Inserts a single summary row without first removing existing rows, so calling it twice with
    ''' the same object stores duplicates.
    ''' </summary>
    Public Function inserimento_record_vecc(ByVal obj As tabella_riepilogo_iva_documenti) As Boolean
        Dim flag As Boolean = False
        Dim txn As OleDbTransaction = Nothing
        Dim cn As New OleDbConnection
        cn.ConnectionString = stringa_di_connesione
        cn.Open()
        Try
            Dim cmd As OleDbCommand
            txn = cn.BeginTransaction
            cmd = New OleDbCommand
            cmd.Connection = cn
            'Definisco la query
            query = "INSERT INTO riepilogo_iva_documenti" &
            " (fk_testata,fk_iva,codice_iva,descrizione_iva,iva,totale_imponibile,totale_imposta,anno)" & _
            " VALUES (@fk_testata,@fk_iva,@codice_iva,@descrizione_iva,@iva,@totale_imponibile,@totale_imposta,@anno)"
            'Creo i parametri della query
            aggiungi_parametro(cmd, "@fk_testata", OleDbType.Integer, obj.fk_testata)
            aggiungi_parametro(cmd, "@fk_iva", OleDbType.Integer, obj.fk_iva)
            aggiungi_parametro(cmd, "@codice_iva", OleDbType.VarChar, obj.codice_iva)
            aggiungi_parametro(cmd, "@descrizione_iva", OleDbType.VarChar, obj.descrizione_iva & "")
            aggiungi_parametro(cmd, "@iva", OleDbType.Double, obj.iva)
            aggiungi_parametro(cmd, "@totale_imponibile", OleDbType.Double, obj.totale_imponibile)
            aggiungi_parametro(cmd, "@totale_imposta", OleDbType.Double, obj.totale_imposta)
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
            'Assegnazione del parametro al testo della query associato al comando
            cmd.CommandText = query
            'Assegnazione della transazione al comando
            cmd.Transaction = txn
            'Esecuzione del comando
            cmd.ExecuteNonQuery()
            'Commit della transazione
            txn.Commit()
            'Dispose delle variabili e dichiarazione di NOTHING
            cmd.Dispose()
            cmd = Nothing
            txn.Dispose()
            txn = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            flag = True
        Catch ex As Exception
            txn.Rollback()
            cn.Close()
            cn.Dispose()
            cn = Nothing
            flag = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
        Return flag
    End Function
    ''' <summary>
    ''' Replaces the whole VAT summary of one document in a single transaction. It first deletes the
    ''' rows for idtesta and anno, then inserts each item. With idtesta 12 and three items, the old
    ''' rows for 12 are removed and three INSERTs run. If the third INSERT fails, the rollback
    ''' restores the old rows.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As List(Of tabella_riepilogo_iva_documenti), ByVal idtesta As Integer, ByVal anno As Integer) As Boolean
        Dim flag As Boolean = False
        Dim txn As OleDbTransaction = Nothing
        Dim cn As New OleDbConnection
        cn.ConnectionString = stringa_di_connesione
        cn.Open()
        Try
            txn = cn.BeginTransaction
            ' An idtesta of 0 skips the delete, so only the inserts run.
            If idtesta <> 0 Then
                Dim cmd As OleDbCommand
                cmd = New OleDbCommand
                cmd.Connection = cn
                cmd.Transaction = txn
                query = "DELETE FROM riepilogo_iva_documenti " & _
            " WHERE fk_testata=@fk_testata AND anno=@anno"
                'Creo i parametri della query
                aggiungi_parametro(cmd, "@fk_testata", OleDbType.Integer, idtesta)
                aggiungi_parametro(cmd, "@anno", OleDbType.Integer, anno)
                'Assegnazione del parametro al testo della query associato al comando
                cmd.CommandText = query
                'Esecuzione del comando
                cmd.ExecuteNonQuery()
                cmd = Nothing
            End If
            ' An empty list leaves only the delete, so the document ends up with no summary rows.
            ' A Nothing list throws here and everything is rolled back.
            For index = 0 To obj.Count - 1
                Dim cmd1 As OleDbCommand
                cmd1 = New OleDbCommand
                cmd1.Connection = cn
                'Definisco la query
                query = "INSERT INTO riepilogo_iva_documenti" &
            " (fk_testata,fk_iva,codice_iva,descrizione_iva,iva,totale_imponibile,totale_imposta,anno)" & _
            " VALUES (@fk_testata,@fk_iva,@codice_iva,@descrizione_iva,@iva,@totale_imponibile,@totale_imposta,@anno)"
                'Creo i parametri della query
                aggiungi_parametro(cmd1, "@fk_testata", OleDbType.Integer, obj(index).fk_testata)
                aggiungi_parametro(cmd1, "@fk_iva", OleDbType.Integer, obj(index).fk_iva)
                aggiungi_parametro(cmd1, "@codice_iva", OleDbType.VarChar, obj(index).codice_iva)
                aggiungi_parametro(cmd1, "@descrizione_iva", OleDbType.VarChar, obj(index).descrizione_iva & "")
                aggiungi_parametro(cmd1, "@iva", OleDbType.Double, obj(index).iva)
                aggiungi_parametro(cmd1, "@totale_imponibile", OleDbType.Double, obj(index).totale_imponibile)
                aggiungi_parametro(cmd1, "@totale_imposta", OleDbType.Double, obj(index).totale_imposta)
                aggiungi_parametro(cmd1, "@anno", OleDbType.Integer, obj(index).anno)
                'Assegnazione del parametro al testo della query associato al comando
                cmd1.CommandText = query
                'Assegnazione della transazione al comando
                cmd1.Transaction = txn
                'Esecuzione del comando
                cmd1.ExecuteNonQuery()
                ' Each insert uses its own command, disposed inside the loop, while all of them
                ' share the one transaction.
                cmd1.Dispose()
                cmd1 = Nothing
            Next
            'Commit della transazione
            txn.Commit()
            'Dispose delle variabili e dichiarazione di NOTHING
            txn.Dispose()
            txn = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
            flag = True
        Catch ex As Exception
            ' Undoes the delete and any inserts already done, so the previous summary stays as it
            ' was.
            txn.Rollback()
            cn.Close()
            cn.Dispose()
            cn = Nothing
            flag = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
        Return flag
    End Function
    ''' <summary>
    ''' Returns the summary rows that match obj.fk_testata and obj.anno. It returns Nothing when
    ''' there are none or on error.
    ''' </summary>
    Public Function elenco_record(ByVal obj As tabella_riepilogo_iva_documenti) As List(Of tabella_riepilogo_iva_documenti)
        Dim elenco As List(Of tabella_riepilogo_iva_documenti) = Nothing
        Dim cn As New OleDbConnection
        cn.ConnectionString = stringa_di_connesione
        cn.Open()
        Try
            query = "SELECT fk_testata,fk_iva,codice_iva,descrizione_iva,iva,totale_imponibile,totale_imposta" & _
            " FROM riepilogo_iva_documenti " & _
            " WHERE fk_testata=@fk_testata AND anno=@anno"
            'Istanza oggetto comando e assegnazione del testo della query
            Dim cmd As New OleDbCommand
            aggiungi_parametro(cmd, "@fk_testata", OleDbType.Integer, obj.fk_testata)
            ' fk_testata and anno are bound in that order to match the placeholders in the WHERE
            ' clause.
            aggiungi_parametro(cmd, "@anno", OleDbType.Integer, obj.anno)
            cmd.Connection = cn
            cmd.CommandText = query
            Dim dr As OleDbDataReader = cmd.ExecuteReader
            ' As in the porto list, no rows gives Nothing rather than an empty list.
            If dr.HasRows Then
                elenco = New List(Of tabella_riepilogo_iva_documenti)
                While (dr.Read)
                    Dim objtmp As New tabella_riepilogo_iva_documenti
                    With objtmp
                        .fk_testata = dr("fk_testata")
                        .fk_iva = dr("fk_iva")
                        .codice_iva = dr("codice_iva").ToString
                        .descrizione_iva = dr("descrizione_iva").ToString
                        ' The iva column is text and is converted implicitly to Double. A NULL or
                        ' non-numeric value throws, and the whole call returns Nothing.
                        .iva = dr("iva")
                        .totale_imponibile = dr("totale_imponibile")
                        ' anno is not in the SELECT list, so the returned objects keep anno at its
                        ' default of 0, whatever year was requested.
                        .totale_imposta = dr("totale_imposta")
                    End With
                    elenco.Add(objtmp)
                    objtmp = Nothing
                End While
            End If
            'Dispose delle variabili
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            cn.Close()
            cn.Dispose()
            cn = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            Return Nothing
        End Try
        Return elenco
    End Function
End Class

''' <summary>
''' Holds one VAT summary row for a document. fk_testata and anno together identify the document in
''' the manager's queries.
''' </summary>
Public Class tabella_riepilogo_iva_documenti
    Private pidtestata As Integer
    Private pidiva As Integer
    Private pcdiv As String
    Private pdsiv As String
    Private ptotimp As Double
    Private ptotimpst As Double
    Private piva As Double
    Private panno As Integer

    ''' <summary>
    ''' This is set by callers before inserting or querying. elenco_record never fills it in on the
    ''' objects it returns.
    ''' </summary>
    Public Property anno() As Integer
        Get
            Return panno
        End Get
        Set(ByVal value As Integer)
            panno = value
        End Set
    End Property
    Public Property iva() As Double
        Get
            Return piva
        End Get
        Set(ByVal value As Double)
            piva = value
        End Set
    End Property
    Public Property totale_imposta() As Double
        Get
            Return ptotimpst
        End Get
        Set(ByVal value As Double)
            ptotimpst = value
        End Set
    End Property
    Public Property totale_imponibile() As Double
        Get
            Return ptotimp
        End Get
        Set(ByVal value As Double)
            ptotimp = value
        End Set
    End Property
    Public Property descrizione_iva() As String
        Get
            Return pdsiv
        End Get
        Set(ByVal value As String)
            pdsiv = value
        End Set
    End Property

    Public Property codice_iva() As String
        Get
            Return pcdiv
        End Get
        Set(ByVal value As String)
            pcdiv = value
        End Set
    End Property
    Public Property fk_iva() As Integer
        Get
            Return pidiva
        End Get
        Set(ByVal value As Integer)
            pidiva = value
        End Set
    End Property
    Public Property fk_testata() As Integer
        Get
            Return pidtestata
        End Get
        Set(ByVal value As Integer)
            pidtestata = value
        End Set
    End Property
End Class
