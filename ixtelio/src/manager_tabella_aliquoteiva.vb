' Keeps the aliquote_iva table of VAT rates through OLE DB: it creates the table, seeds standard
' rates, inserts, updates, deletes and looks up rows, and hands out new ids from a counter row in
' the indici table. Each public method opens its own connection from the string given to the
' constructor and closes it before returning, so no connection stays open between calls. Writes
' run inside a transaction that is committed on success and rolled back on failure. Errors are
' shown to the user in message boxes, not thrown. Callers get False, Nothing or -1 instead.
Imports System.Data.OleDb
Imports System.Windows.Forms

''' <summary>
''' An instance holds no open database resources. Its only lasting state is the connection string
''' set in the constructor, which every method reuses to open a new connection.
''' </summary>
Public Class manager_tabella_aliquoteiva

    'variabili private
    Private query As String
    ''' <summary>
    ''' The query field above is shared by every method and overwritten before each command is
    ''' built, so two calls on one instance at the same time would overwrite each other's text.
    ''' </summary>
    Private stringa_di_connesione As String

    ''' <summary>
    ''' The string is only stored here. No connection is tried until a method runs, so a bad string
    ''' shows up at the first Open call.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)

        'imposto la variabile con la stringa di connessione
        stringa_di_connesione = connection_string

    End Sub

    ''' <summary>
    ''' Returns True when a required field is missing, the opposite of a success flag. It checks
    ''' id_iva first and then codice_iva, stops at the first missing one, and shows a message box
    ''' for it.
    ''' </summary>
    Private Function campi_obbligatori(ByVal obj As ixtelio.tabella_aliquote_iva) As Boolean

        Dim errore As Boolean = False

        'controlli sui campi obbligatori
        If obj.id_iva = 0 Then
            ' An id of 0 counts as missing, so a row with id 0 can never be inserted or updated
            ' through this class.
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ixtelio.function_dll.titolo_libreria)
            errore = True
            Return errore
        Else
            ' In Visual Basic, a Nothing string compared with "" using = gives True, so this check
            ' also catches a code that was never assigned.
            If obj.codice_iva = "" Then
                MsgBox("Campo codice iva obbligatorio", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, ixtelio.function_dll.titolo_libreria)
                errore = True
                Return errore
            End If
        End If

        Return errore

    End Function

    ''' <summary>
    ''' Returns True only if the CREATE TABLE statement runs without an exception. It makes id_iva
    ''' the primary key, so later inserts with a repeated id fail.
    ''' </summary>
    Public Function crea_tabella() As Boolean

        Dim valore_ritorno As Boolean = False
        Dim connessione As OleDbConnection = New OleDbConnection()
        Dim command As OleDbCommand
        connessione.ConnectionString = stringa_di_connesione
        ' Open is called before the Try block, so a failure to connect is thrown to the caller
        ' instead of giving False.
        connessione.Open()

        Try

            'definisco la query
            query = "CREATE TABLE aliquote_iva " &
                    "(id_iva INTEGER PRIMARY KEY," &
                    "codice_iva VARCHAR(50)," &
                    "iva DOUBLE," &
                    "descrizione_iva VARCHAR(250)," &
                    "pred YESNO)"

            'istanzio il command
            command = New OleDbCommand(query, connessione)
            ' If the table already exists, this statement throws, and the Catch block turns that
            ' into a False result without showing a message.
            command.ExecuteNonQuery()

            command = Nothing
            connessione.Close()
            connessione = Nothing
            valore_ritorno = True

        Catch ex As Exception

            ' The Catch block shows no message, so the caller only sees the False result and has
            ' to report the failure itself.
            valore_ritorno = False
            connessione.Close()
            connessione = Nothing

        End Try

        Return valore_ritorno
    End Function

    ''' <summary>
    ''' Seeds the seven zero-rate rows with ids 4 to 10 and codes N1 to N7, and none of them is
    ''' marked as default. configura_tabella1 seeds these same rows plus the three numeric rates.
    ''' </summary>
    Public Sub configura_tabella()

        Try
            ' The rows are inserted through a second instance built from the same connection
            ' string, so each row goes through the normal validation and its own transaction in
            ' inserimento_record.
            Dim manager As New manager_tabella_aliquoteiva(Me.stringa_di_connesione)
            Dim obj As New tabella_aliquote_iva
            With obj
                ' These ids must not already be in the table. A repeated id breaks the primary
                ' key, and that insert fails with a message while the other rows still go in.
                .id_iva = 4
                .codice_iva = "N1"
                .iva = 0
                .descrizione_iva = "escluse ex art. 15"
                .predefinita = False
            End With
            ' The Boolean result is ignored. inserimento_record catches its own exceptions, so a
            ' failed row shows a message box and the loop simply moves on to the next row.
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 5
                .codice_iva = "N2"
                .iva = 0
                .descrizione_iva = "non soggette"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 6
                .codice_iva = "N3"
                .iva = 0
                .descrizione_iva = "non imponibili"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 7
                .codice_iva = "N4"
                .iva = 0
                .descrizione_iva = "esenti"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 8
                .codice_iva = "N5"
                .iva = 0
                .descrizione_iva = "regime del margine / IVA non esposta in fattura"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 9
                .codice_iva = "N6"
                .iva = 0
                .descrizione_iva = "inversione contabile (per le operazioni in reverse charge ovvero nei casi di autofatturazione per acquisti extra UE di servizi ovvero per importazioni di beni nei soli casi previsti)"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 10
                .codice_iva = "N7"
                .iva = 0
                .descrizione_iva = "IVA assolta in altro stato UE (vendite a distanza ex art. 40 c. 3 e 4 e art. 41 c. 1 lett. b,  DL 331/93; prestazione di servizi di telecomunicazioni, tele-radiodiffusione ed elettronici ex art. 7-sexies lett. f, g, art. 74-sexies DPR 633/72)"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Seeds the full table: rates 22, 10 and 4 with ids 1 to 3, then the same N1 to N7 zero-rate
    ''' rows with ids 4 to 10. Running it after configura_tabella shows a duplicate-key message for
    ''' each of ids 4 to 10.
    ''' </summary>
    Public Sub configura_tabella1()

        Try
            Dim manager As New manager_tabella_aliquoteiva(Me.stringa_di_connesione)
            Dim obj As New tabella_aliquote_iva
            With obj
                ' The ids here are fixed and do not come from contatore_record, so the counter row
                ' in indici is not advanced by seeding.
                .id_iva = 1
                .codice_iva = "I22"
                .iva = 22
                .descrizione_iva = "Aliquota iva al 22%"
                .predefinita = False
            End With
            ' Each insert commits on its own. If a later row fails, the rows already inserted stay
            ' in the table.
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 2
                .codice_iva = "I10"
                .iva = 10
                .descrizione_iva = "Aliquota iva al 10%"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 3
                .codice_iva = "I4"
                .iva = 4
                .descrizione_iva = "Aliquota iva al 4%"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 4
                .codice_iva = "N1"
                .iva = 0
                .descrizione_iva = "escluse ex art. 15"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 5
                .codice_iva = "N2"
                .iva = 0
                .descrizione_iva = "non soggette"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 6
                .codice_iva = "N3"
                .iva = 0
                .descrizione_iva = "non imponibili"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 7
                .codice_iva = "N4"
                .iva = 0
                .descrizione_iva = "esenti"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 8
                .codice_iva = "N5"
                .iva = 0
                .descrizione_iva = "regime del margine / IVA non esposta in fattura"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 9
                .codice_iva = "N6"
                .iva = 0
                .descrizione_iva = "inversione contabile (per le operazioni in reverse charge ovvero nei casi di autofatturazione per acquisti extra UE di servizi ovvero per importazioni di beni nei soli casi previsti)"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing
            obj = New tabella_aliquote_iva
            With obj
                .id_iva = 10
                .codice_iva = "N7"
                .iva = 0
                .descrizione_iva = "IVA assolta in altro stato UE (vendite a distanza ex art. 40 c. 3 e 4 e art. 41 c. 1 lett. b,  DL 331/93; prestazione di servizi di telecomunicazioni, tele-radiodiffusione ed elettronici ex art. 7-sexies lett. f, g, art. 74-sexies DPR 633/72)"
                .predefinita = False
            End With
            manager.inserimento_record(obj)

            obj = Nothing

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Inserts one row in its own transaction and returns True only after the commit. It returns
    ''' False if validation fails, if the id is -1, or if any database error occurs, and in every
    ''' case the user has already seen a message.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As ixtelio.tabella_aliquote_iva) As Boolean

        Dim errore As Boolean = False

        'verifica campi obbligatori
        errore = campi_obbligatori(obj)
        ' campi_obbligatori has already shown its own message, so the method just returns here.
        If errore = True Then
            Return False
        End If

        ' contatore_record returns -1 when it fails, so this rejects an id taken from a failed
        ' counter read before anything touches the database.
        If obj.id_iva = -1 Then
            MsgBox("Errore contatore", MsgBoxStyle.Critical, "DrateZo")
            Return False
        End If

        Dim transaction As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing

        Try

            'imposto i parametri per la connessione al database
            Dim command As OleDbCommand
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            'apro la connessione
            connessione.Open()
            ' The transaction is stored in a variable declared outside the Try block, so the Catch
            ' block can roll it back if a later step throws.
            transaction = connessione.BeginTransaction()
            command = New OleDbCommand()
            command.Connection = connessione
            query = "INSERT INTO aliquote_iva " & _
                    "(id_iva," & _
                    "codice_iva," & _
                    "iva," & _
                    "descrizione_iva," & _
                    "pred," & _
                    "reparto," & _
                    "dit) " & _
                    "VALUES " & _
                    "(@id_iva," & _
                    "@codice_iva," & _
                    "@iva," & _
                    "@descrizione_iva," & _
                    "@pred," & _
                    "@reparto," & _
                    "@dit)"

            ' OLE DB binds parameters by position, not by name. These calls must follow the order
            ' of the placeholders in the VALUES list.
            ixtelio.function_dll.aggiungi_parametro(command, "@id_iva", OleDbType.Integer, obj.id_iva)
            ' Appending "" turns a Nothing string into an empty string, so the column receives ""
            ' instead of a missing value.
            ixtelio.function_dll.aggiungi_parametro(command, "@codice_iva", OleDbType.VarChar, obj.codice_iva & "")
            ixtelio.function_dll.aggiungi_parametro(command, "@iva", OleDbType.Double, obj.iva)
            ixtelio.function_dll.aggiungi_parametro(command, "@descrizione_iva", OleDbType.VarChar, obj.descrizione_iva & "")
            ixtelio.function_dll.aggiungi_parametro(command, "@pred", OleDbType.Boolean, obj.predefinita)
            ixtelio.function_dll.aggiungi_parametro(command, "@reparto", OleDbType.VarChar, obj.reparto & "")
            ixtelio.function_dll.aggiungi_parametro(command, "@dit", OleDbType.Boolean, obj.dichiarazione_dintendo)


            command.CommandText = query
            command.Transaction = transaction
            command.ExecuteNonQuery()
            ' Commit comes before the clean-up steps. If Dispose or Close threw afterwards, the
            ' Catch block would try to roll back a transaction that was already committed.
            transaction.Commit()
            command.Dispose()
            command = Nothing
            transaction.Dispose()
            transaction = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            Return True


        Catch ex As Exception
            ' Rollback runs only if BeginTransaction was reached. A failure while opening the
            ' connection skips straight to Dispose and the message.
            If transaction IsNot Nothing Then transaction.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return False
        End Try

        Return errore

    End Function

    ''' <summary>
    ''' Updates every column except id_iva on the row with the object's id, in its own transaction.
    ''' After the commit it shows a confirmation and returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As ixtelio.tabella_aliquote_iva) As Boolean

        Dim errore As Boolean = False

        'verifica campi obbligatori
        errore = campi_obbligatori(obj)
        If errore = True Then
            Return False
        End If

        'dichiaro ma non istanzio il manager del database
        Dim transaction As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing

        Try
            'imposto i parametri per la connessione al database
            Dim command As OleDbCommand
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            'apro la connessione
            connessione.Open()
            transaction = connessione.BeginTransaction()
            command = New OleDbCommand()
            command.Connection = connessione
            query = "UPDATE aliquote_iva " & _
                    "SET " & _
                    "codice_iva=@codice_iva," & _
                    "iva=@iva," & _
                    "descrizione_iva=@descrizione_iva," & _
                    "pred=@pred," & _
                    "reparto=@reparto," & _
                    "dit=@dit " & _
                    "WHERE " & _
                    "id_iva=@id_iva"

            ' The parameters follow the statement's order, with the SET values first and @id_iva
            ' last for the WHERE clause. Moving @id_iva to the front would shift every value by
            ' one position.
            ixtelio.function_dll.aggiungi_parametro(command, "@codice_iva", OleDbType.VarChar, obj.codice_iva & "")
            ixtelio.function_dll.aggiungi_parametro(command, "@iva", OleDbType.Double, obj.iva)
            ixtelio.function_dll.aggiungi_parametro(command, "@descrizione_iva", OleDbType.VarChar, obj.descrizione_iva & "")
            ixtelio.function_dll.aggiungi_parametro(command, "@pred", OleDbType.Boolean, obj.predefinita)
            ixtelio.function_dll.aggiungi_parametro(command, "@reparto", OleDbType.VarChar, obj.reparto & "")
            ixtelio.function_dll.aggiungi_parametro(command, "@dit", OleDbType.Boolean, obj.dichiarazione_dintendo)
            ixtelio.function_dll.aggiungi_parametro(command, "@id_iva", OleDbType.Integer, obj.id_iva)
            command.CommandText = query
            command.Transaction = transaction
            ' If no row has this id, the statement changes nothing and throws nothing, so the
            ' method still commits, confirms and returns True.
            command.ExecuteNonQuery()
            transaction.Commit()
            command.Dispose()
            command = Nothing
            transaction.Dispose()
            transaction = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            ' The confirmation is shown only on the success path, after the connection has been
            ' closed.
            ixtelio.messaggi.conferma_aggiornamento()
            Return True

        Catch ex As Exception
            If transaction IsNot Nothing Then transaction.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return False
        End Try

        Return errore

    End Function

    ''' <summary>
    ''' Deletes the row whose id matches obj.id_iva after the user confirms. It returns False when
    ''' the user answers No or when the delete fails.
    ''' </summary>
    Public Function elimina_record(ByVal obj As ixtelio.tabella_aliquote_iva) As Boolean

        Dim errore As Boolean = False

        ' MsgBoxStyle.OkOnly is 0, so the dialog shows only Yes and No. Any result other than No
        ' goes on to the delete.
        Dim test As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly, ixtelio.function_dll.titolo_libreria)
        ' This runs before any connection is opened, so declining costs no database work.
        If test = MsgBoxResult.No Then
            Return False
        End If

        'dichiaro ma non istanzio il manager del database
        Dim transaction As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing

        Try
            'imposto i parametri per la connessione al database
            Dim command As OleDbCommand
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            'apro la connessione
            connessione.Open()
            transaction = connessione.BeginTransaction()
            command = New OleDbCommand()
            command.Connection = connessione
            query = "DELETE FROM aliquote_iva " &
                    " WHERE id_iva=@id_iva"

            ' Only the id is read from the object. There is no required-field check, and an id
            ' with no matching row deletes nothing but still returns True.
            ixtelio.function_dll.aggiungi_parametro(command, "@id_iva", OleDbType.Integer, obj.id_iva)
            command.CommandText = query
            command.Transaction = transaction

            command.ExecuteNonQuery()
            transaction.Commit()
            command.Dispose()
            command = Nothing
            transaction.Dispose()
            transaction = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            Return True

        Catch ex As Exception

            If transaction IsNot Nothing Then transaction.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            Return False

        End Try

        Return errore

    End Function

    ''' <summary>
    ''' Returns every row whose nascondi flag is false, or Nothing when there are no such rows or a
    ''' read fails. Callers must check for Nothing rather than for an empty list.
    ''' </summary>
    Public Function elenco_record() As List(Of ixtelio.tabella_aliquote_iva)

        Dim lista As List(Of ixtelio.tabella_aliquote_iva) = Nothing
        Dim connessione As OleDbConnection = New OleDbConnection()
        connessione.ConnectionString = stringa_di_connesione
        ' The connection is opened outside the Try block, so a connection failure is thrown to the
        ' caller instead of giving Nothing.
        connessione.Open()

        Dim reader As OleDbDataReader = Nothing

        Try
            ' dit is not selected, so dichiarazione_dintendo keeps its default value on every
            ' listed object.
            query = "SELECT id_iva,codice_iva,iva,descrizione_iva,pred,reparto FROM aliquote_iva WHERE nascondi=false"
            Dim command As OleDbCommand = New OleDbCommand()
            command.Connection = connessione
            command.CommandText = query
            reader = command.ExecuteReader()
            ' The list is created only when rows exist. With no matching rows the method returns
            ' Nothing, not an empty list.
            If reader.HasRows = True Then
                lista = New List(Of ixtelio.tabella_aliquote_iva)()
                Do While reader.Read()
                    Dim obj As New tabella_aliquote_iva
                    With obj
                        .id_iva = reader("id_iva")
                        .codice_iva = reader("codice_iva").ToString
                        ' The values are converted implicitly. A database null in iva, id_iva or
                        ' pred cannot convert, so the exception goes to the Catch block and the
                        ' whole call returns Nothing.
                        .iva = reader("iva")
                        .descrizione_iva = reader("descrizione_iva").ToString
                        .predefinita = reader("pred")
                        .reparto = reader("reparto").ToString
                    End With
                    lista.Add(obj)
                    obj = Nothing
                Loop
            End If
            reader.Close()
            reader = Nothing
            command.Dispose()
            command = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            Return lista

        Catch ex As Exception

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            If reader IsNot Nothing Then reader.Close()
            If connessione IsNot Nothing Then connessione.Close()
            ' Any rows read before the error are dropped, and the caller gets Nothing.
            Return Nothing

        End Try

        Return lista

    End Function

    ''' <summary>
    ''' Looks up a row by obj.id_iva and returns a new object with all seven columns, or Nothing
    ''' when there is no match or an error occurs. The object passed in is only read for its id.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As ixtelio.tabella_aliquote_iva) As ixtelio.tabella_aliquote_iva
        Dim obj_to_return As ixtelio.tabella_aliquote_iva = Nothing

        Dim connessione As OleDbConnection = New OleDbConnection()
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()

        Try
            query = "SELECT id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit FROM aliquote_iva " & _
                " WHERE id_iva=@id_iva"
            Dim command As OleDbCommand = New OleDbCommand()
            ixtelio.function_dll.aggiungi_parametro(command, "@id_iva", OleDbType.Integer, obj.id_iva)
            command.Connection = connessione
            command.CommandText = query

            Dim reader As OleDbDataReader = command.ExecuteReader()
            If reader.HasRows = True Then
                ' Only the first row is read. Because id_iva is the key, there is at most one
                ' match.
                reader.Read()
                obj_to_return = New ixtelio.tabella_aliquote_iva()
                With obj_to_return
                    .id_iva = reader("id_iva")
                    .codice_iva = reader("codice_iva").ToString
                    .iva = reader("iva")
                    .descrizione_iva = reader("descrizione_iva").ToString
                    .predefinita = reader("pred")
                    .reparto = reader("reparto").ToString
                    .dichiarazione_dintendo = reader("dit")
                End With
            End If
            reader.Close()
            reader = Nothing
            command.Dispose()
            command = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            Return obj_to_return

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            obj_to_return = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        End Try

        Return obj_to_return

    End Function

    ''' <summary>
    ''' Returns the first row whose rate equals obj.iva, or Nothing. With the seeded data, iva = 0
    ''' matches the seven rows N1 to N7, and which one comes first is up to the database, since
    ''' there is no ORDER BY.
    ''' </summary>
    Public Function dettagli_record_per_valore(ByVal obj As ixtelio.tabella_aliquote_iva) As ixtelio.tabella_aliquote_iva
        Dim obj_to_return As ixtelio.tabella_aliquote_iva = Nothing
        Dim connessione As OleDbConnection = Nothing
        Try
            query = "SELECT id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit FROM aliquote_iva " & _
                " WHERE iva=@iva"
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim command As OleDbCommand = New OleDbCommand()
            ' The rate is compared as a Double for exact equality. For example, 22 matches a
            ' stored 22 but not 22.0001.
            ixtelio.function_dll.aggiungi_parametro(command, "@iva", OleDbType.Double, obj.iva)
            command.Connection = connessione
            command.CommandText = query

            Dim reader As OleDbDataReader = command.ExecuteReader()
            If reader.HasRows = True Then
                reader.Read()
                obj_to_return = New ixtelio.tabella_aliquote_iva()
                With obj_to_return
                    .id_iva = reader("id_iva")
                    .codice_iva = reader("codice_iva").ToString
                    .iva = reader("iva")
                    .descrizione_iva = reader("descrizione_iva").ToString
                    .predefinita = reader("pred")
                    .reparto = reader("reparto").ToString
                    .dichiarazione_dintendo = reader("dit")
                End With
            End If
            reader.Close()
            reader = Nothing
            command.Dispose()
            command = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            obj_to_return = Nothing
            If connessione IsNot Nothing Then connessione.Close()
        End Try

        Return obj_to_return

    End Function

    ''' <summary>
    ''' Returns the first row whose codice_iva equals obj.codice_iva, or Nothing when there is no
    ''' match or an error occurs. For example, "I22" finds id 1 in the seeded data.
    ''' </summary>
    Public Function dettagli_record_per_codice_aliquota(ByVal obj As ixtelio.tabella_aliquote_iva) As ixtelio.tabella_aliquote_iva
        Dim obj_to_return As ixtelio.tabella_aliquote_iva = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing
        Try
            query = "SELECT id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit FROM aliquote_iva " & _
                " WHERE codice_iva=@codice_iva"
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim command As OleDbCommand = New OleDbCommand()
            ' Only the code is bound, so other fields of the object passed in have no effect on
            ' the lookup.
            ixtelio.function_dll.aggiungi_parametro(command, "@codice_iva", OleDbType.VarChar, obj.codice_iva)
            command.Connection = connessione
            command.CommandText = query

            reader = command.ExecuteReader()
            If reader.HasRows = True Then
                reader.Read()
                obj_to_return = New ixtelio.tabella_aliquote_iva()
                With obj_to_return
                    .id_iva = reader("id_iva")
                    .codice_iva = reader("codice_iva").ToString
                    .iva = reader("iva")
                    .descrizione_iva = reader("descrizione_iva").ToString
                    .predefinita = reader("pred")
                    .reparto = reader("reparto").ToString
                    .dichiarazione_dintendo = reader("dit")
                End With
            End If
            reader.Close()
            reader = Nothing
            command.Dispose()
            command = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            obj_to_return = Nothing
            If reader IsNot Nothing Then reader.Close()
            If connessione IsNot Nothing Then connessione.Close()
        End Try

        Return obj_to_return

    End Function

    ''' <summary>
    ''' Returns the first row whose reparto equals obj.reparto, or Nothing. If several rows share a
    ''' reparto, only one of them is returned.
    ''' </summary>
    Public Function dettagli_record_per_reparto(ByVal obj As ixtelio.tabella_aliquote_iva) As ixtelio.tabella_aliquote_iva
        Dim obj_to_return As ixtelio.tabella_aliquote_iva = Nothing
        Dim connessione As OleDbConnection = Nothing
        Try
            query = "SELECT id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit FROM aliquote_iva " & _
                " WHERE reparto=@reparto"
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim command As OleDbCommand = New OleDbCommand()
            ' A Nothing reparto becomes "", so the lookup then matches rows whose reparto holds an
            ' empty string.
            ixtelio.function_dll.aggiungi_parametro(command, "@reparto", OleDbType.VarChar, obj.reparto & "")
            command.Connection = connessione
            command.CommandText = query

            Dim reader As OleDbDataReader = command.ExecuteReader()
            If reader.HasRows = True Then
                reader.Read()
                obj_to_return = New ixtelio.tabella_aliquote_iva()
                With obj_to_return
                    .id_iva = reader("id_iva")
                    .codice_iva = reader("codice_iva").ToString
                    .iva = reader("iva")
                    .descrizione_iva = reader("descrizione_iva").ToString
                    .predefinita = reader("pred")
                    .reparto = reader("reparto").ToString
                    .dichiarazione_dintendo = reader("dit")
                End With
            End If
            reader.Close()
            reader = Nothing
            command.Dispose()
            command = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            obj_to_return = Nothing
            If connessione IsNot Nothing Then connessione.Close()
        End Try

        Return obj_to_return

    End Function

    ''' <summary>
    ''' Returns the first row with pred set to True, or Nothing if none is marked. Both seeding
    ''' methods store every row with predefinita False, so a freshly seeded table returns Nothing.
    ''' </summary>
    Public Function record_predefinito() As ixtelio.tabella_aliquote_iva
        Dim obj_to_return As ixtelio.tabella_aliquote_iva = Nothing
        Dim connessione As OleDbConnection = Nothing
        Try
            query = "SELECT id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit FROM aliquote_iva " & _
                " WHERE pred=@pred"
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            Dim command As OleDbCommand = New OleDbCommand()
            ' The filter value is fixed to True. Nothing in this class stops several rows from
            ' being marked, and then only the first one read is returned.
            ixtelio.function_dll.aggiungi_parametro(command, "@pred", OleDbType.Boolean, True)
            command.Connection = connessione
            command.CommandText = query

            Dim reader As OleDbDataReader = command.ExecuteReader()
            If reader.HasRows = True Then
                reader.Read()
                obj_to_return = New ixtelio.tabella_aliquote_iva()
                With obj_to_return
                    .id_iva = reader("id_iva")
                    .codice_iva = reader("codice_iva").ToString
                    .iva = reader("iva")
                    .descrizione_iva = reader("descrizione_iva").ToString
                    .predefinita = reader("pred")
                    .reparto = reader("reparto").ToString
                    .dichiarazione_dintendo = reader("dit")
                End With
            End If
            reader.Close()
            reader = Nothing
            command.Dispose()
            command = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            obj_to_return = Nothing
            If connessione IsNot Nothing Then connessione.Close()
        End Try

        Return obj_to_return

    End Function

    ''' <summary>
    ''' Hands out the next id from the counter stored in indici under idindice 2, by reading
    ''' numeroindice, adding one, and writing it back in the same transaction. It returns the new
    ''' value, or -1 after showing a message if any step fails. inserimento_record treats -1 as a
    ''' counter error.
    ''' </summary>
    Public Function contatore_record() As Integer

        Dim valore_ritorno As Integer

        'dichiaro ma non istanzio il manager del database
        Dim transaction As OleDbTransaction = Nothing

        Dim connessione As OleDbConnection = Nothing
        Dim reader As OleDbDataReader = Nothing

        Try

            ' -1 is set first so that any failure path ends with -1 unless the final assignment is
            ' reached.
            valore_ritorno = -1

            'imposto i parametri per la connessione al database
            Dim command As OleDbCommand
            connessione = New OleDbConnection()
            connessione.ConnectionString = stringa_di_connesione
            'apro la connessione
            connessione.Open()
            ' The read and the update share this transaction, so a failure in between rolls back
            ' and the counter does not advance.
            transaction = connessione.BeginTransaction()

            'definisco l'oggetto command...
            command = New OleDbCommand()
            query = "SELECT * FROM indici WHERE idindice=2"
            command.Connection = connessione
            command.CommandText = query
            command.Transaction = transaction

            'istanzio il data reader....
            reader = command.ExecuteReader()
            Dim indice As Integer = 0


            'leggo il valore corrente dell'indice
            reader.Read()
            ' If the indici row is missing, Read returns False and this line throws, so the method
            ' rolls back and returns -1.
            indice = reader("numeroindice")

            ' For example, a stored 9 becomes 10. The table is set to 10 and 10 is returned, so
            ' the value returned is always the one now stored.
            indice = indice + 1
            ' The reader is closed before the update because an open data reader keeps the
            ' connection busy until it is closed.
            reader.Close()
            reader = Nothing

            'definisco l'oggetto command del contatore
            Dim command1 As New OleDbCommand()
            ' The new value is an Integer built into the SQL text, so it goes in as a number and
            ' needs no quoting.
            query = "UPDATE indici SET numeroindice=" & indice & " WHERE idindice=2"
            command1.Connection = connessione
            command1.CommandText = query
            command1.Transaction = transaction

            'eseguo...
            command1.ExecuteNonQuery()
            command.Dispose()
            command = Nothing
            command1.Dispose()
            command1 = Nothing
            ' The counter change becomes lasting only at this commit. An exception before this
            ' point leaves the stored value as it was.
            transaction.Commit()
            transaction.Dispose()
            transaction = Nothing
            connessione.Dispose()
            connessione.Close()
            connessione = Nothing

            ' The result is set only after the commit, so a caller never receives a number that
            ' was rolled back.
            valore_ritorno = indice

        Catch ex As Exception

            If reader IsNot Nothing Then reader.Close()
            If transaction IsNot Nothing Then
                transaction.Rollback()
                transaction.Dispose()
                transaction = Nothing
            End If
            If connessione IsNot Nothing Then connessione.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            ' The value is set again to -1 so the caller gets the same failure signal that
            ' inserimento_record checks for.
            valore_ritorno = -1

        End Try

        Return valore_ritorno

    End Function

End Class
