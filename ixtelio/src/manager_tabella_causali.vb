' Manages the causali table through OleDb. It creates the table, adds, changes and deletes rows,
' reads all rows, one row by id or the row flagged as default, and hands out the next value of a
' counter kept in the indici table. Each public method opens its own connection from the string
' given to the constructor and releases it on the normal path. Inserts, updates, deletes and the
' counter update run inside a transaction that is committed on success and rolled back in the
' Catch. Insert and update go through campi_obbligatori first, and most failures show a message
' box rather than throwing, so callers see only False, Nothing or -1.
Imports System.Data.OleDb

Public Class manager_tabella_causali
    ''' <summary>
    ''' Holds the SQL text for the statement being prepared; each method assigns it before using it,
    ''' so no method depends on a value left by another.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Connection string fixed at construction and reused for every connection this class opens.
    ''' </summary>
    Dim stringa_di_connesione As String

    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' Creates causali with an integer primary key, a description of up to 50 characters and a
    ''' yes/no default flag. Returns True only when the statement ran; any failure, such as the
    ''' table already existing, returns False with no message.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim funzione_eseguita As Boolean = False
        Dim accesso_dati As OleDbConnection = Nothing
        Try
            query = "CREATE TABLE causali (id_causale INTEGER PRIMARY KEY,descrizione_causale VARCHAR(50),ppred YESNO)"

            Dim esecuzione As OleDbCommand

            accesso_dati = New OleDbConnection()
            accesso_dati.ConnectionString = stringa_di_connesione
            accesso_dati.Open()

            esecuzione = New OleDbCommand(query, accesso_dati)
            esecuzione.ExecuteNonQuery()
            esecuzione = Nothing

            accesso_dati.Close()
            accesso_dati = Nothing

            funzione_eseguita = True
        Catch ex As Exception
            ' The connection is closed only if it was created before the failure.
            If accesso_dati IsNot Nothing Then accesso_dati.Close()
            funzione_eseguita = False
        End Try
        Return funzione_eseguita
    End Function

    ''' <summary>
    ''' Returns True when the record must be rejected, the opposite sense of the other methods'
    ''' results. Checks run in order and stop at the first failure, so only one message is shown: id
    ''' 0 is refused first, then an empty description.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As tabella_causali) As Boolean
        Dim abort As Boolean = False
        If obj.id_causale = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            abort = True
            Return abort
        End If
        ' In VB a Nothing string compares equal to "", so a description that was never set is also
        ' refused.
        If obj.descrizione_causale = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            abort = True
            Return abort
        End If
        Return abort
    End Function

    ''' <summary>
    ''' Inserts obj as a new row after validation. Returns False without touching the database if
    ''' validation fails, and False with an error message if the insert fails, for example on a
    ''' duplicate id_causale, which the primary key rejects.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_causali) As Boolean
        Dim funzione_eseguita As Boolean = False
        Dim transazione As OleDbTransaction = Nothing
        Dim accesso_dati As OleDbConnection = Nothing
        If campi_obbligatori(obj) = True Then
            funzione_eseguita = False
            Return funzione_eseguita
        End If
        Try
            Dim esecuzione As OleDbCommand

            accesso_dati = New OleDbConnection()
            accesso_dati.ConnectionString = stringa_di_connesione
            accesso_dati.Open()
            transazione = accesso_dati.BeginTransaction()

            esecuzione = New OleDbCommand
            esecuzione.Connection = accesso_dati

            ' OleDb binds parameters by position, not by name, so the three calls below follow the
            ' order of the placeholders in this statement.
            query = "INSERT INTO causali (id_causale,descrizione_causale,ppred) VALUES (@id_causale,@descrizione_causale,@ppred)"
            aggiungi_parametro(esecuzione, "@id_causale", OleDbType.Integer, obj.id_causale)
            ' Appending "" turns a Nothing description into an empty string before it is bound.
            aggiungi_parametro(esecuzione, "@descrizione_causale", OleDbType.VarChar, obj.descrizione_causale & "")
            aggiungi_parametro(esecuzione, "@ppred", OleDbType.Boolean, obj.predfinito)

            esecuzione.CommandText = query
            esecuzione.Transaction = transazione
            esecuzione.ExecuteNonQuery()

            transazione.Commit()
            esecuzione.Dispose()
            esecuzione = Nothing
            transazione.Dispose()
            transazione = Nothing
            accesso_dati.Close()
            accesso_dati.Dispose()
            accesso_dati = Nothing
            funzione_eseguita = True
            ' conferma_inserimento is reached only after the commit and clean-up have succeeded.
            conferma_inserimento()
        Catch ex As Exception
            ' The transaction exists only if Open and BeginTransaction succeeded; rolling it back
            ' undoes a partial insert before the connection is released.
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            If accesso_dati IsNot Nothing Then accesso_dati.Dispose()
            funzione_eseguita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try
        Return funzione_eseguita
    End Function

    ''' <summary>
    ''' Updates the description and default flag of the row whose id_causale matches obj; the id
    ''' itself cannot change here. If no row matches, ExecuteNonQuery affects zero rows and the
    ''' method still returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_causali) As Boolean
        Dim funzione_eseguita As Boolean = False
        Dim transazione As OleDbTransaction = Nothing
        Dim accesso_dati As OleDbConnection = Nothing
        If campi_obbligatori(obj) = True Then
            funzione_eseguita = False
            Return funzione_eseguita
        End If
        Try
            Dim esecuzione As OleDbCommand

            accesso_dati = New OleDbConnection()
            accesso_dati.ConnectionString = stringa_di_connesione
            accesso_dati.Open()
            transazione = accesso_dati.BeginTransaction()

            esecuzione = New OleDbCommand
            esecuzione.Connection = accesso_dati

            ' Placeholders appear as description, flag, id, and the parameters are added in that
            ' same order because OleDb matches them by position.
            query = "UPDATE causali SET descrizione_causale=@descrizione_causale,ppred=@ppred WHERE id_causale=@id_causale"
            aggiungi_parametro(esecuzione, "@descrizione_causale", OleDbType.VarChar, obj.descrizione_causale & "")
            aggiungi_parametro(esecuzione, "@ppred", OleDbType.Boolean, obj.predfinito)
            aggiungi_parametro(esecuzione, "@id_causale", OleDbType.Integer, obj.id_causale)

            esecuzione.CommandText = query
            esecuzione.Transaction = transazione
            esecuzione.ExecuteNonQuery()

            transazione.Commit()
            esecuzione.Dispose()
            esecuzione = Nothing
            transazione.Dispose()
            transazione = Nothing
            accesso_dati.Close()
            accesso_dati.Dispose()
            accesso_dati = Nothing
            funzione_eseguita = True
            conferma_aggiornamento()
        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            If accesso_dati IsNot Nothing Then accesso_dati.Dispose()
            funzione_eseguita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try
        Return funzione_eseguita
    End Function

    ''' <summary>
    ''' Asks the user to confirm, then deletes the row with obj's id; only id_causale is read from
    ''' obj. A missing row still returns True, and declining the prompt returns False with nothing
    ''' deleted.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_causali) As Boolean
        Dim funzione_eseguita As Boolean = False
        funzione_eseguita = False
        Dim risultato As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        ' A YesNo box can only return Yes or No, so any answer other than No continues to the
        ' delete.
        If risultato = MsgBoxResult.No Then
            funzione_eseguita = False
            Return funzione_eseguita
        End If
        Dim transazione As OleDbTransaction = Nothing
        Dim accesso_dati As OleDbConnection = Nothing
        Try
            Dim esecuzione As OleDbCommand

            accesso_dati = New OleDbConnection()
            accesso_dati.ConnectionString = stringa_di_connesione
            accesso_dati.Open()
            transazione = accesso_dati.BeginTransaction()

            esecuzione = New OleDbCommand
            esecuzione.Connection = accesso_dati

            query = "DELETE FROM causali  WHERE id_causale=@id_causale"
            aggiungi_parametro(esecuzione, "@id_causale", OleDbType.Integer, obj.id_causale)

            esecuzione.CommandText = query
            esecuzione.Transaction = transazione
            esecuzione.ExecuteNonQuery()

            transazione.Commit()
            esecuzione.Dispose()
            esecuzione = Nothing
            transazione.Dispose()
            transazione = Nothing
            accesso_dati.Close()
            accesso_dati.Dispose()
            accesso_dati = Nothing
            funzione_eseguita = True
        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
            End If
            If accesso_dati IsNot Nothing Then accesso_dati.Dispose()
            funzione_eseguita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try
        Return funzione_eseguita
    End Function

    ''' <summary>
    ''' Returns every row as a list, in whatever order the provider yields them since the query has
    ''' no ORDER BY. An empty table gives Nothing rather than an empty list, the same as an error,
    ''' so callers must check for Nothing before iterating.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_causali)
        Dim funzione_eseguita As List(Of tabella_causali) = Nothing
        Try
            query = "SELECT id_causale,descrizione_causale,ppred FROM causali "

            Dim accesso_dati As OleDbConnection
            Dim esecuzione As OleDbCommand
            Dim lettura As OleDbDataReader

            accesso_dati = New OleDbConnection()
            accesso_dati.ConnectionString = stringa_di_connesione
            accesso_dati.Open()

            esecuzione = New OleDbCommand
            esecuzione.Connection = accesso_dati

            esecuzione.CommandText = query
            lettura = esecuzione.ExecuteReader

            If lettura.HasRows = True Then
                Dim collezione_risultati As New List(Of tabella_causali)
                While lettura.Read = True
                    Dim risultato As New tabella_causali
                    With risultato
                        .id_causale = lettura.Item("id_causale")
                        ' ToString turns a DBNull description into an empty string, while the id
                        ' and flag are converted implicitly, so a null in either would throw into
                        ' the Catch.
                        .descrizione_causale = lettura.Item("descrizione_causale").ToString
                        .predfinito = lettura.Item("ppred")
                    End With
                    collezione_risultati.Add(risultato)
                    risultato = Nothing
                End While
                funzione_eseguita = collezione_risultati
            End If

            lettura.Close()
            lettura = Nothing

            esecuzione.Dispose()
            esecuzione = Nothing

            accesso_dati.Close()
            accesso_dati.Dispose()
            accesso_dati = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            funzione_eseguita = Nothing
        End Try
        Return funzione_eseguita
    End Function

    ''' <summary>
    ''' Looks up the row whose id matches obj.id_causale and returns a new object filled from it;
    ''' the other fields of obj are ignored. Returns Nothing when no row matches or on error.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_causali) As tabella_causali
        Dim funzione_eseguita As tabella_causali = Nothing
        Try
            query = "SELECT id_causale,descrizione_causale,ppred FROM causali  WHERE id_causale=@id_causale"

            Dim accesso_dati As OleDbConnection
            Dim esecuzione As OleDbCommand
            Dim lettura As OleDbDataReader

            accesso_dati = New OleDbConnection()
            accesso_dati.ConnectionString = stringa_di_connesione
            accesso_dati.Open()

            esecuzione = New OleDbCommand
            aggiungi_parametro(esecuzione, "@id_causale", OleDbType.Integer, obj.id_causale)

            esecuzione.Connection = accesso_dati
            esecuzione.CommandText = query
            lettura = esecuzione.ExecuteReader

            ' Only the first row is read; when id_causale is the primary key, as crea_tabella
            ' defines it, there is at most one.
            If lettura.HasRows = True Then
                lettura.Read()
                Dim risultato As New tabella_causali
                With risultato
                    .id_causale = lettura.Item("id_causale")
                    .descrizione_causale = lettura.Item("descrizione_causale").ToString
                    .predfinito = lettura.Item("ppred")
                End With
                funzione_eseguita = risultato
                risultato = Nothing
            End If

            lettura.Close()
            lettura = Nothing

            esecuzione.Dispose()
            esecuzione = Nothing

            accesso_dati.Close()
            accesso_dati.Dispose()
            accesso_dati = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            funzione_eseguita = Nothing
        End Try
        Return funzione_eseguita
    End Function

    ''' <summary>
    ''' Returns the first row with ppred set, or Nothing if none is set or on error. No method here
    ''' limits the flag to one row, so if several have it, which one comes back depends on the
    ''' provider's row order.
    ''' </summary>
    Public Function record_predefinito() As tabella_causali
        Dim funzione_eseguita As tabella_causali = Nothing
        Try
            query = "SELECT id_causale,descrizione_causale,ppred FROM causali  WHERE ppred=@ppred"

            Dim accesso_dati As OleDbConnection
            Dim esecuzione As OleDbCommand
            Dim lettura As OleDbDataReader

            accesso_dati = New OleDbConnection()
            accesso_dati.ConnectionString = stringa_di_connesione
            accesso_dati.Open()

            esecuzione = New OleDbCommand
            aggiungi_parametro(esecuzione, "@ppred", OleDbType.Boolean, "True")

            esecuzione.Connection = accesso_dati
            esecuzione.CommandText = query
            lettura = esecuzione.ExecuteReader

            If lettura.HasRows = True Then
                lettura.Read()
                Dim risultato As New tabella_causali
                With risultato
                    .id_causale = lettura.Item("id_causale")
                    .descrizione_causale = lettura.Item("descrizione_causale").ToString
                    .predfinito = lettura.Item("ppred")
                End With
                funzione_eseguita = risultato
                risultato = Nothing
            End If

            lettura.Close()
            lettura = Nothing

            esecuzione.Dispose()
            esecuzione = Nothing

            accesso_dati.Close()
            accesso_dati.Dispose()
            accesso_dati = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            funzione_eseguita = Nothing
        End Try
        Return funzione_eseguita
    End Function

    ''' <summary>
    ''' Reads numeroindice from the indici row with idindice 16, adds one, writes it back and
    ''' returns the new value, all in one transaction so the read and write are committed or rolled
    ''' back together. For example, a stored 41 becomes 42 and 42 is returned. Any failure,
    ''' including a missing row, returns -1 and leaves the stored value as it was.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim funzione_eseguita As Integer

        Dim transazione As OleDbTransaction = Nothing
        Dim accesso_dati As OleDbConnection = Nothing
        Dim lettura As OleDbDataReader = Nothing
        Try
            ' Set inside the Try so -1 is the result unless the final assignment at the end of the
            ' Try is reached.
            funzione_eseguita = -1
            Dim esecuzione_select As OleDbCommand
            Dim esecuzione_update As OleDbCommand

            accesso_dati = New OleDbConnection()
            accesso_dati.ConnectionString = stringa_di_connesione
            accesso_dati.Open()
            transazione = accesso_dati.BeginTransaction()

            esecuzione_select = New OleDbCommand
            query = "SELECT * FROM indici WHERE idindice=16"

            esecuzione_select.Connection = accesso_dati
            esecuzione_select.CommandText = query
            esecuzione_select.Transaction = transazione

            lettura = esecuzione_select.ExecuteReader
            Dim contatore As Integer = 0

            lettura.Read()
            contatore = lettura.Item("numeroindice")

            contatore = contatore + 1
            ' The reader is closed before the UPDATE because the connection cannot run another
            ' command while a reader on it is open.
            lettura.Close()
            lettura = Nothing

            esecuzione_update = New OleDbCommand
            ' The new value is concatenated into the SQL; it is an Integer computed above, so its
            ' text is only digits with an optional leading minus.
            query = "UPDATE indici SET numeroindice=" & contatore.ToString & " WHERE idindice=16"

            esecuzione_update.Connection = accesso_dati
            esecuzione_update.CommandText = query
            esecuzione_update.Transaction = transazione

            esecuzione_update.ExecuteNonQuery()

            esecuzione_select.Dispose()
            esecuzione_select = Nothing
            esecuzione_update.Dispose()
            esecuzione_update = Nothing
            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing
            accesso_dati.Dispose()
            accesso_dati.Close()
            accesso_dati = Nothing
            funzione_eseguita = contatore

        Catch ex As Exception
            ' Closes a reader still open at the failure before the rollback and disposal that
            ' follow.
            If lettura IsNot Nothing Then lettura.Close()
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            If accesso_dati IsNot Nothing Then accesso_dati.Dispose()
            transazione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            funzione_eseguita = -1
        End Try
        Return funzione_eseguita
    End Function

End Class
