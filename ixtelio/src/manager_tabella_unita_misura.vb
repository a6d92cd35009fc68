''' <summary>
''' Reads and writes the unita_misura table through OleDb and moves rows in and out of
''' tabella_unita_misura objects. It can create the table, insert, update, delete, list all rows,
''' fetch one row by id, and advance a counter kept in the indici table. The constructor must run
''' first, because each public method opens and closes its own connection from the stored string.
''' The query field is scratch space that each method overwrites. Writes run inside a transaction
''' that is committed after the command and rolled back in the Catch, and errors are shown with
''' MsgBox and returned as False, Nothing or -1 instead of thrown.
''' </summary>
Public Class manager_tabella_unita_misura

    'query generica
    Private query As String

    'stringa di connessione
    Private stringa_di_connesione As String

#Region "  metodi  "

    ''' <summary>
    ''' Only stores the connection string, so no connection stays open between calls and each method
    ''' connects again.
    ''' </summary>
    Sub New(ByVal connection_string As String)
        Me.stringa_di_connesione = connection_string
    End Sub

    'crea tabella
    Public Function crea_tabella() As Boolean

        'variabili
        Dim result As Boolean = False

        Dim cn As New OleDb.OleDbConnection

        ' The DDL runs without a transaction. Because id_um is the primary key, the database
        ' itself refuses duplicate ids in later inserts, and the pred column holds the predefinito
        ' flag.
        Try

            'query
            query = "CREATE TABLE unita_misura (" & _
            "id_um INTEGER PRIMARY KEY," & _
            "descrizione_um VARCHAR(250)," & _
            "pred YESNO)"

            Dim cmd As OleDb.OleDbCommand

            'apro la connessione
            cn.ConnectionString = Me.stringa_di_connesione
            cn.Open()

            cmd = New OleDb.OleDbCommand(query, cn)

            'eseguo
            cmd.ExecuteNonQuery()

            'distruggo
            cmd = Nothing

            cn.Close()
            cn = Nothing

            ' True only after the statement ran and the connection closed. Any exception, such as
            ' the table already existing, gives False with no message shown.
            result = True

        Catch ex As Exception

            result = False
            If cn IsNot Nothing Then cn.Dispose()

        End Try

        Return result

    End Function

    'controllo sui campi obbligatori
    Private Function campi_obbligatori(ByVal obj As tabella_unita_misura) As Boolean

        ' The sense is inverted: True means a required field is missing and the save must stop,
        ' and False means the object may be written.
        Dim result As Boolean = False

        'controllo id
        If obj.id_um = Nothing Then
            ' An Integer compared with Nothing is compared with 0, so an id of 0 counts as missing
            ' just like one that was never set.
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
            result = True
            Return result
        End If

        ' VB treats Nothing as equal to "", so a null description is rejected as well as an empty
        ' one. Text made only of spaces passes.
        If obj.descrizione_um = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, function_dll.titolo_libreria)
            result = True
            Return result
        End If

        Return result

    End Function

    'inserimento nuovo record
    Public Function inserimento_record(ByVal obj As tabella_unita_misura) As Boolean

        'variabili
        Dim result As Boolean = False

        'controllo campi obbligatori
        If Me.campi_obbligatori(obj) = True Then
            ' Validation has already shown its message, so the caller just gets False and no
            ' connection is opened.
            result = False
            Return result
        End If

        ' Declared before the Try so the Catch can roll back and dispose whatever was created
        ' before the failure.
        Dim trans As OleDb.OleDbTransaction = Nothing
        Dim cmd As OleDb.OleDbCommand = Nothing
        Dim cn As New OleDb.OleDbConnection

        Try

            'apro la connessione
            cn.ConnectionString = Me.stringa_di_connesione
            cn.Open()

            'apro la transazione
            trans = cn.BeginTransaction

            cmd = New OleDb.OleDbCommand
            cmd.Connection = cn

            'query
            query = "INSERT INTO unita_misura (" & _
            "id_um," & _
            "descrizione_um," & _
            "pred) " & _
            "VALUES (" & _
            "@id_um," & _
            "@descrizione_um," & _
            "@pred)"

            'parametri
            function_dll.aggiungi_parametro(cmd, "@id_um", OleDb.OleDbType.Integer, obj.id_um)
            ' Appending "" turns a Nothing description into an empty string so the parameter
            ' always has a value. OleDb binds parameters by position, so they are added in the
            ' same order as the placeholders in the INSERT.
            function_dll.aggiungi_parametro(cmd, "@descrizione_um", OleDb.OleDbType.VarChar, obj.descrizione_um & "")
            function_dll.aggiungi_parametro(cmd, "@pred", OleDb.OleDbType.Boolean, obj.predefinito)

            cmd.CommandText = query
            cmd.Transaction = trans
            ' A repeated id_um violates the primary key and throws here, so the Catch rolls back
            ' and the method returns False.
            cmd.ExecuteNonQuery()

            'chiudo transazione
            trans.Commit()

            'dispose oggetti
            cmd.Dispose()
            cmd = Nothing

            trans.Dispose()
            trans = Nothing

            cn.Close()
            cn.Dispose()
            cn = Nothing

            ' The confirmation message is shown only after the commit and the cleanup have
            ' succeeded.
            result = True

            'messaggio di conferma
            messaggi.conferma_inserimento()

        Catch ex As Exception

            'rollback
            If trans IsNot Nothing Then trans.Rollback()
            result = False
            If cmd IsNot Nothing Then cmd.Dispose()
            If cn IsNot Nothing Then cn.Dispose()

            ' The error is shown to the user rather than thrown, so callers only see False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")

        End Try

        Return result

    End Function

    'aggiornamento record
    Public Function aggiornamento_record(ByVal obj As tabella_unita_misura) As Boolean

        'var.
        Dim result As Boolean = False

        'controllo campi obbligatori
        If Me.campi_obbligatori(obj) = True Then
            result = False
            Return result
        End If

        Dim trans As OleDb.OleDbTransaction = Nothing
        Dim cn As New OleDb.OleDbConnection

        Try

            Dim cmd As OleDb.OleDbCommand

            'apro la connessione
            cn.ConnectionString = Me.stringa_di_connesione
            cn.Open()

            'apro la transazione
            trans = cn.BeginTransaction

            cmd = New OleDb.OleDbCommand
            cmd.Connection = cn

            'query
            query = "UPDATE unita_misura SET " & _
            "descrizione_um=@descrizione_um," & _
            "pred=@pred " & _
            "WHERE id_um=@id_um"

            ' The parameters follow the placeholder order (description, pred, then the id for the
            ' WHERE) because OleDb matches them by position. Reordering them would bind values to
            ' the wrong columns.
            function_dll.aggiungi_parametro(cmd, "@descrizione_um", OleDb.OleDbType.VarChar, obj.descrizione_um & "")
            function_dll.aggiungi_parametro(cmd, "@pred", OleDb.OleDbType.Boolean, obj.predefinito)
            function_dll.aggiungi_parametro(cmd, "@id_um", OleDb.OleDbType.Integer, obj.id_um)

            cmd.CommandText = query
            cmd.Transaction = trans
            ' An id that matches no row updates nothing and does not throw, so the method still
            ' returns True and shows the confirmation.
            cmd.ExecuteNonQuery()

            'chiudo transazione
            trans.Commit()

            'dispose oggetti
            cmd.Dispose()
            cmd = Nothing

            trans.Dispose()
            trans = Nothing

            cn.Close()
            cn.Dispose()
            cn = Nothing

            result = True

            'messaggio di conferma
            messaggi.conferma_aggiornamento()

        Catch ex As Exception

            'rollback
            If trans IsNot Nothing Then trans.Rollback()
            result = False
            If cn IsNot Nothing Then cn.Dispose()

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")

        End Try

        Return result

    End Function

    'elimina record
    Public Function elimina_record(ByVal obj As tabella_unita_misura) As Boolean

        'variabili
        Dim result As Boolean = False

        'messaggio di conferma
        Dim answer As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, function_dll.titolo_libreria)

        ' The user is asked before any connection opens. Answering No returns False and nothing is
        ' deleted.
        If answer = MsgBoxResult.No Then
            result = False
            Return result
        End If

        Dim trans As OleDb.OleDbTransaction = Nothing
        Dim cn As New OleDb.OleDbConnection

        Try

            Dim cmd As OleDb.OleDbCommand

            'apro la connessione
            cn.ConnectionString = Me.stringa_di_connesione
            cn.Open()

            trans = cn.BeginTransaction()

            cmd = New OleDb.OleDbCommand()
            cmd.Connection = cn

            'query
            Me.query = "DELETE FROM unita_misura " & _
            " WHERE id_um=@id_um"

            'parametri
            function_dll.aggiungi_parametro(cmd, "@id_um", OleDb.OleDbType.Integer, obj.id_um)

            cmd.CommandText = Me.query
            cmd.Transaction = trans

            ' Only obj.id_um is used. Deleting an id that does not exist affects no rows and still
            ' returns True, and unlike insert and update no confirmation is shown.
            cmd.ExecuteNonQuery()

            trans.Commit()

            cmd.Dispose()
            cmd = Nothing

            trans.Dispose()
            trans = Nothing

            cn.Close()
            cn.Dispose()
            cn = Nothing

            result = True

        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            result = False
            If cn IsNot Nothing Then cn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try

        Return result

    End Function

    'elenco record
    Public Function elenco_record() As List(Of tabella_unita_misura)

        'variabili
        Dim result As List(Of tabella_unita_misura) = Nothing

        ' The whole read sits inside the Try, so any failure shows a message and returns Nothing.
        Try

            query = "SELECT " & _
              "id_um," & _
              "descrizione_um," & _
              "pred " & _
              "FROM unita_misura "

            Dim cmd As OleDb.OleDbCommand
            Dim cn As New OleDb.OleDbConnection

            Dim dr As OleDb.OleDbDataReader
            Dim newObj As tabella_unita_misura

            'apro la connessione
            cn.ConnectionString = Me.stringa_di_connesione
            cn.Open()

            'apro la comanda
            cmd = New OleDb.OleDbCommand
            cmd.Connection = cn
            cmd.CommandText = query

            dr = cmd.ExecuteReader()

            ' When the table is empty, result stays Nothing rather than becoming an empty list.
            ' Callers must therefore check for Nothing in both the empty case and the error case.
            If dr.HasRows = True Then

                Dim lista As New List(Of tabella_unita_misura)

                'ciclo sui record presi
                Do While dr.Read()

                    newObj = New tabella_unita_misura

                    With newObj
                        ' dr.Item returns Object. id and pred are converted implicitly, so a null
                        ' in either throws and ends in the Catch, while ToString turns a DBNull
                        ' description into an empty string.
                        .id_um = dr.Item("id_um")
                        .descrizione_um = dr.Item("descrizione_um").ToString
                        .predefinito = dr.Item("pred")
                    End With

                    lista.Add(newObj)

                    newObj = Nothing

                Loop

                result = lista

            End If

            'dispose oggetti
            dr.Close()
            dr = Nothing

            cmd.Dispose()
            cmd = Nothing

            cn.Close()
            cn.Dispose()
            cn = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            result = Nothing
        End Try

        Return result

    End Function

    'estrae il record passato come parametro
    Public Function dettagli_record(ByVal obj As tabella_unita_misura) As tabella_unita_misura

        'variabili
        Dim result As tabella_unita_misura = Nothing

        Try

            ' Only obj.id_um is used as the key. The other properties of obj are ignored, and a
            ' new object is returned.
            query = "SELECT " & _
             "id_um," & _
             "descrizione_um," & _
             "pred " & _
             "FROM unita_misura " & _
             " WHERE id_um=@id_um"

            Dim cmd As OleDb.OleDbCommand
            Dim cn As New OleDb.OleDbConnection

            Dim dr As OleDb.OleDbDataReader
            Dim newObj As tabella_unita_misura

            'apro la connessione
            cn.ConnectionString = Me.stringa_di_connesione
            cn.Open()

            'creo il comando
            cmd = New OleDb.OleDbCommand

            'aggiungo parametri
            function_dll.aggiungi_parametro(cmd, "@id_um", OleDb.OleDbType.Integer, obj.id_um)

            'comando
            cmd.Connection = cn
            cmd.CommandText = query
            dr = cmd.ExecuteReader()

            ' With no matching id, result stays Nothing. Because id_um is the primary key, at most
            ' one row can match, so a single Read is enough.
            If dr.HasRows = True Then

                dr.Read()

                newObj = New tabella_unita_misura

                With newObj
                    .id_um = dr.Item("id_um")
                    .descrizione_um = dr.Item("descrizione_um").ToString
                    .predefinito = dr.Item("pred")
                End With

                result = newObj
                newObj = Nothing

            End If

            'dispose oggetti
            dr.Close()
            dr = Nothing

            cmd.Dispose()
            cmd = Nothing

            cn.Close()
            cn.Dispose()
            cn = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            result = Nothing
        End Try

        Return result

    End Function

    'contatore
    Public Function contatore_record() As Integer

        'var.
        Dim result As Integer
        ' Declared outside the Try so the Catch can close the reader and roll back whatever was
        ' opened.
        Dim trans As OleDb.OleDbTransaction = Nothing
        Dim cn As New OleDb.OleDbConnection
        Dim dr As OleDb.OleDbDataReader = Nothing

        Try

            ' -1 is the failure value. A successful call returns the new counter value instead.
            result = -1

            'apro la connessione
            cn.ConnectionString = Me.stringa_di_connesione
            cn.Open()

            'apro la transazione
            trans = cn.BeginTransaction

            'leggo indice
            Dim cmd As New OleDb.OleDbCommand
            ' The counter is kept in the indici row whose idindice is 53. The read and the
            ' increment share one transaction, so the new value is stored only if both steps
            ' succeed.
            query = "SELECT * FROM indici WHERE idindice=53"
            cmd.Connection = cn
            cmd.CommandText = query
            cmd.Transaction = trans

            dr = cmd.ExecuteReader

            Dim risultato As Integer = 0

            dr.Read()
            ' If that row is missing or its value is null, this access throws and the Catch
            ' returns -1.
            risultato = dr.Item("numeroindice")

            ' Example: a stored numeroindice of 41 becomes 42, which is then written back and
            ' returned.
            risultato = risultato + 1

            'chiudo lettore
            dr.Close()
            dr = Nothing

            'aggiorno indice
            Dim cmd1 As New OleDb.OleDbCommand
            ' The reader was closed first because the connection cannot run another command while
            ' a reader is open on it. The new value is an Integer, so it is concatenated into the
            ' SQL as plain digits.
            query = "UPDATE indici SET numeroindice=" & risultato & " WHERE idindice=53"
            cmd1.Connection = cn
            cmd1.CommandText = query
            cmd1.Transaction = trans
            cmd1.ExecuteNonQuery()

            'dispose oggetti
            cmd.Dispose()
            cmd = Nothing

            cmd1.Dispose()
            cmd1 = Nothing

            'chiudo transazione
            trans.Commit()
            trans.Dispose()
            trans = Nothing

            cn.Dispose()
            cn.Close()
            cn = Nothing

            ' result takes the new value only after the commit, so the caller never receives a
            ' number that was not stored.
            result = risultato

        Catch ex As Exception

            'rollback
            If dr IsNot Nothing Then dr.Close()
            If trans IsNot Nothing Then
                trans.Rollback()
                trans.Dispose()
                trans = Nothing
            End If
            If cn IsNot Nothing Then cn.Dispose()

            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")

            result = -1

        End Try

        Return result

    End Function

#End Region

End Class
