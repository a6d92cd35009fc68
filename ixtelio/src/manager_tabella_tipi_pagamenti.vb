' Creates, fills and reads the tipi_pagamenti table of an OleDb database with Access-style column
' types such as YESNO and DOUBLE, mapping each row to a tabella_tipi_pagamenti object that has an
' id, a description, six numbered g/r/f column groups and dsfe1. Each public method opens its own
' connection from the string given to the constructor, so the methods need no call order, except
' that crea_tabella must have run once before the others can find the table. Insert, update,
' delete and the counter run inside a transaction that is committed on success and rolled back on
' error. The record methods show errors in a message box and turn them into a False, Nothing or -1
' result instead of rethrowing them, while crea_tabella only returns False. contatore_record works
' on a separate indici table and hands out the next value of counter 50.
Imports System.Data.OleDb
Public Class manager_tabella_tipi_pagamenti

    ' Stringa interna query sql
    Private query As String
    ''' <summary>
    ''' Set once by the constructor and read by every method to open a fresh connection; nothing
    ''' changes it afterwards.
    ''' </summary>
    Private stringa_di_connesione As String

    ' Costruttore della classe
    Public Sub New(connection_string As String)
        ' Imposta la stringa di connessione al database
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' True means a required field is missing, so callers abort when it returns True. id_pagamento
    ''' 0 is checked first, then an empty description, and a Nothing string also equals "" in Visual
    ''' Basic. It stops at the first missing field, so only one message box appears: an object with
    ''' id 0 and no description reports only the id.
    ''' </summary>
    Private Function campi_obbligatori(obj As tabella_tipi_pagamenti) As Boolean
        Dim risultato As Boolean = False

        ' controllo che tutti i campi obbligatori siano stati compilati
        If obj.id_pagamento = 0 Then
            MsgBox("Campo id obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            risultato = True
            Return risultato
        End If

        If obj.descrizione_pagamento = "" Then
            MsgBox("Campo descrizione obbligatorio", MsgBoxStyle.Exclamation, titolo_libreria)
            risultato = True
            Return risultato
        End If


        Return risultato
    End Function

    ''' <summary>
    ''' Runs the DDL on a new connection. Any exception, such as the table already existing or a bad
    ''' connection string, yields False with no message, and only the connection is disposed.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim risultato As Boolean = False

        Dim cmd As OleDb.OleDbCommand
        Dim cn As OleDb.OleDbConnection = Nothing

        Try
            ' Six repeated groups, gN INTEGER, rN DOUBLE and fN YESNO, map to giorniN, rataN and
            ' fine_meseN; id_pagamento is the primary key, so a later insert with a duplicate id
            ' fails.
            query = "CREATE TABLE tipi_pagamenti " &
                    "(id_pagamento INTEGER PRIMARY KEY," &
                    "descrizione_pagamento VARCHAR(250)," &
                    "g1 INTEGER,r1 DOUBLE,f1 YESNO," &
                    "g2 INTEGER,r2 DOUBLE,f2 YESNO," &
                    "g3 INTEGER,r3 DOUBLE,f3 YESNO," &
                    "g4 INTEGER,r4 DOUBLE,f4 YESNO," &
                    "g5 INTEGER,r5 DOUBLE,f5 YESNO," &
                    "g6 INTEGER,r6 DOUBLE,f6 YESNO," &
                    "dsfe1 VARCHAR(50))"

            ' Inizializzo l'istanza del database
            cn = New OleDb.OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()

            cmd = New OleDb.OleDbCommand(query, cn)
            cmd.ExecuteNonQuery()

            cmd = Nothing
            cn.Close()
            cn = Nothing

            risultato = True
        Catch ex As Exception
            If cn IsNot Nothing Then cn.Dispose()
            risultato = False
        End Try

        Return risultato
    End Function

    ''' <summary>
    ''' Returns False without touching the database when campi_obbligatori finds a missing field.
    ''' Otherwise it inserts one row in a transaction, returns True and calls conferma_inserimento
    ''' only after the commit. A duplicate id_pagamento raises a provider error, which is rolled
    ''' back, shown and returned as False.
    ''' </summary>
    Public Function inserimento_record(obj As tabella_tipi_pagamenti) As Boolean
        Dim risultato As Boolean = False

        If campi_obbligatori(obj) = True Then
            risultato = False
            Return risultato
        End If


        Dim trans As OleDbTransaction = Nothing
        Dim cn As OleDbConnection = Nothing

        Try
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()

            ' Creo una transazione
            trans = cn.BeginTransaction()

            ' Inizializzo l'istanza dell'oggetto di inserimento
            Dim cmd As OleDbCommand = New OleDbCommand
            cmd.Connection = cn

            ' Istruzione SQL
            query = "INSERT INTO tipi_pagamenti " &
                "(id_pagamento,descrizione_pagamento," &
                "g1,r1,f1," &
                "g2,r2,f2," &
                "g3,r3,f3," &
                "g4,r4,f4," &
                "g5,r5,f5," &
                "g6,r6,f6,dsfe1) " &
                "VALUES " &
                "(@id_pagamento,@descrizione_pagamento," &
                "@g1,@r1,@f1," &
                "@g2,@r2,@f2," &
                "@g3,@r3,@f3," &
                "@g4,@r4,@f4," &
                "@g5,@r5,@f5," &
                "@g6,@r6,@f6,@dsfe1)"

            ' These calls follow the placeholder order of the INSERT text exactly, because OleDb
            ' binds parameters by position and ignores their names; moving one line would shift
            ' values into the wrong columns.
            aggiungi_parametro(cmd, "@id_pagamento", OleDb.OleDbType.Integer, obj.id_pagamento)
            ' Appending "" turns a Nothing description into an empty string, so the parameter
            ' carries a string value instead of Nothing.
            aggiungi_parametro(cmd, "@descrizione_pagamento", OleDb.OleDbType.VarChar, obj.descrizione_pagamento & "")
            aggiungi_parametro(cmd, "@g1", OleDb.OleDbType.Integer, obj.giorni1)
            aggiungi_parametro(cmd, "@r1", OleDb.OleDbType.Double, obj.rata1)
            aggiungi_parametro(cmd, "@f1", OleDb.OleDbType.Boolean, obj.fine_mese1)
            aggiungi_parametro(cmd, "@g2", OleDb.OleDbType.Integer, obj.giorni2)
            aggiungi_parametro(cmd, "@r2", OleDb.OleDbType.Double, obj.rata2)
            aggiungi_parametro(cmd, "@f2", OleDb.OleDbType.Boolean, obj.fine_mese2)
            aggiungi_parametro(cmd, "@g3", OleDb.OleDbType.Integer, obj.giorni3)
            aggiungi_parametro(cmd, "@r3", OleDb.OleDbType.Double, obj.rata3)
            aggiungi_parametro(cmd, "@f3", OleDb.OleDbType.Boolean, obj.fine_mese3)
            aggiungi_parametro(cmd, "@g4", OleDb.OleDbType.Integer, obj.giorni4)
            aggiungi_parametro(cmd, "@r4", OleDb.OleDbType.Double, obj.rata4)
            aggiungi_parametro(cmd, "@f4", OleDb.OleDbType.Boolean, obj.fine_mese4)
            aggiungi_parametro(cmd, "@g5", OleDb.OleDbType.Integer, obj.giorni5)
            aggiungi_parametro(cmd, "@r5", OleDb.OleDbType.Double, obj.rata5)
            aggiungi_parametro(cmd, "@f5", OleDb.OleDbType.Boolean, obj.fine_mese5)
            aggiungi_parametro(cmd, "@g6", OleDb.OleDbType.Integer, obj.giorni6)
            aggiungi_parametro(cmd, "@r6", OleDb.OleDbType.Double, obj.rata6)
            aggiungi_parametro(cmd, "@f6", OleDb.OleDbType.Boolean, obj.fine_mese6)
            aggiungi_parametro(cmd, "@dsfe1", OleDb.OleDbType.VarChar, obj.descrizione_pagamento_fe & "")

            cmd.CommandText = query

            ' The connection has a pending transaction, so OleDb rejects any command that is not
            ' enlisted in it; this must be set before ExecuteNonQuery.
            cmd.Transaction = trans
            cmd.ExecuteNonQuery()

            ' Commit comes before the disposals; if anything earlier throws, the catch block rolls
            ' the transaction back and nothing is written.
            trans.Commit()
            cmd.Dispose()
            cmd = Nothing
            trans.Dispose()
            trans = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing

            risultato = True

            conferma_inserimento()
        Catch ex As Exception
            ' trans is still Nothing when the failure happens before BeginTransaction, for example
            ' in Open, and then the rollback is skipped.
            If trans IsNot Nothing Then
                trans.Rollback()
            End If
            If cn IsNot Nothing Then cn.Dispose()
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Inserimento record")
        End Try

        Return risultato
    End Function

    ''' <summary>
    ''' Same flow as inserimento_record, but it rewrites every column of the row whose id_pagamento
    ''' matches. When no row matches, ExecuteNonQuery changes nothing, and the method still returns
    ''' True and calls conferma_aggiornamento.
    ''' </summary>
    Public Function aggiornamento_record(obj As tabella_tipi_pagamenti) As Boolean
        Dim risultato As Boolean = False

        If campi_obbligatori(obj) = True Then
            risultato = False
            Return risultato
        End If

        Dim trans As OleDbTransaction = Nothing
        Dim cn As OleDbConnection = Nothing

        Try
            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()

            trans = cn.BeginTransaction()

            ' Inizializzo l'istanza dell'oggetto di aggiornamento
            Dim cmd As OleDbCommand = New OleDbCommand
            cmd.Connection = cn

            ' Istruzione SQL
            query = "UPDATE tipi_pagamenti " &
                "SET descrizione_pagamento=@descrizione_pagamento," &
                "g1=@g1,r1=@r1,f1=@f1," &
                "g2=@g2,r2=@r2,f2=@f2," &
                "g3=@g3,r3=@r3,f3=@f3," &
                "g4=@g4,r4=@r4,f4=@f4," &
                "g5=@g5,r5=@r5,f5=@f5," &
                "g6=@g6,r6=@r6,f6=@f6,dsfe1=@dsfe1 " &
                "WHERE id_pagamento=@id_pagamento"

            aggiungi_parametro(cmd, "@descrizione_pagamento", OleDb.OleDbType.VarChar, obj.descrizione_pagamento & "")
            aggiungi_parametro(cmd, "@g1", OleDb.OleDbType.Integer, obj.giorni1)
            aggiungi_parametro(cmd, "@r1", OleDb.OleDbType.Double, obj.rata1)
            aggiungi_parametro(cmd, "@f1", OleDb.OleDbType.Boolean, obj.fine_mese1)
            aggiungi_parametro(cmd, "@g2", OleDb.OleDbType.Integer, obj.giorni2)
            aggiungi_parametro(cmd, "@r2", OleDb.OleDbType.Double, obj.rata2)
            aggiungi_parametro(cmd, "@f2", OleDb.OleDbType.Boolean, obj.fine_mese2)
            aggiungi_parametro(cmd, "@g3", OleDb.OleDbType.Integer, obj.giorni3)
            aggiungi_parametro(cmd, "@r3", OleDb.OleDbType.Double, obj.rata3)
            aggiungi_parametro(cmd, "@f3", OleDb.OleDbType.Boolean, obj.fine_mese3)
            aggiungi_parametro(cmd, "@g4", OleDb.OleDbType.Integer, obj.giorni4)
            aggiungi_parametro(cmd, "@r4", OleDb.OleDbType.Double, obj.rata4)
            aggiungi_parametro(cmd, "@f4", OleDb.OleDbType.Boolean, obj.fine_mese4)
            aggiungi_parametro(cmd, "@g5", OleDb.OleDbType.Integer, obj.giorni5)
            aggiungi_parametro(cmd, "@r5", OleDb.OleDbType.Double, obj.rata5)
            aggiungi_parametro(cmd, "@f5", OleDb.OleDbType.Boolean, obj.fine_mese5)
            aggiungi_parametro(cmd, "@g6", OleDb.OleDbType.Integer, obj.giorni6)
            aggiungi_parametro(cmd, "@r6", OleDb.OleDbType.Double, obj.rata6)
            aggiungi_parametro(cmd, "@f6", OleDb.OleDbType.Boolean, obj.fine_mese6)
            aggiungi_parametro(cmd, "@dsfe1", OleDb.OleDbType.VarChar, obj.descrizione_pagamento_fe & "")
            ' Added last because @id_pagamento appears last in the UPDATE text, in the WHERE
            ' clause; with positional binding, adding it first would shift every value by one and
            ' target a different row.
            aggiungi_parametro(cmd, "@id_pagamento", OleDb.OleDbType.Integer, obj.id_pagamento)

            cmd.CommandText = query

            cmd.Transaction = trans
            cmd.ExecuteNonQuery()

            trans.Commit()
            cmd.Dispose()
            cmd = Nothing
            trans.Dispose()
            trans = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing

            risultato = True

            conferma_aggiornamento()
        Catch ex As Exception
            If trans IsNot Nothing Then
                trans.Rollback()
            End If
            If cn IsNot Nothing Then cn.Dispose()
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Aggiornamento record")
        End Try

        Return risultato
    End Function

    ''' <summary>
    ''' Asks for confirmation before anything else and returns False on No. It skips
    ''' campi_obbligatori and uses only obj.id_pagamento, so an id that matches no row still commits
    ''' and returns True. Unlike insert and update, it calls no confirmation routine after success.
    ''' </summary>
    Public Function elimina_record(obj As tabella_tipi_pagamenti) As Boolean
        Dim risultato As Boolean = False

        Dim risposta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If risposta = vbNo Then
            risultato = False
            Return risultato
        End If

        Dim trans As OleDbTransaction = Nothing
        Dim cn As OleDbConnection = Nothing

        Try

            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()

            ' Creo una transazione
            trans = cn.BeginTransaction()

            ' Inizializzo l'istanza dell'oggetto di eliminazione
            Dim cmd As OleDbCommand = New OleDbCommand
            cmd.Connection = cn

            ' Istruzione SQL
            query = "DELETE FROM tipi_pagamenti  " &
                "WHERE id_pagamento=@id_pagamento"

            ' Only the id is bound; the rest of obj is never read here.
            aggiungi_parametro(cmd, "@id_pagamento", OleDb.OleDbType.Integer, obj.id_pagamento)

            cmd.CommandText = query

            cmd.Transaction = trans
            cmd.ExecuteNonQuery()

            trans.Commit()
            cmd.Dispose()
            cmd = Nothing
            trans.Dispose()
            trans = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing

            risultato = True
        Catch ex As Exception
            If trans IsNot Nothing Then
                trans.Rollback()
            End If
            If cn IsNot Nothing Then cn.Dispose()
            risultato = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Elimina record")
        End Try

        Return risultato
    End Function

    ''' <summary>
    ''' Returns a list holding only id_pagamento and descrizione_pagamento for each row; the g, r
    ''' and f properties keep their defaults of 0, 0 and False, and dsfe1 stays Nothing. An empty
    ''' table yields Nothing rather than an empty list, and so does any error, so callers must test
    ''' for Nothing. Without ORDER BY, rows come in whatever order the provider returns them.
    ''' </summary>
    Public Function elenco_record() As List(Of tabella_tipi_pagamenti)
        Dim risultato As List(Of tabella_tipi_pagamenti) = Nothing

        Try

            query = "SELECT id_pagamento,descrizione_pagamento " &
                "FROM tipi_pagamenti "

            Dim cn As OleDbConnection = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()

            Dim cmd As OleDbCommand = New OleDbCommand
            cmd.Connection = cn
            cmd.CommandText = query

            Dim dr As OleDbDataReader = cmd.ExecuteReader()

            If dr.HasRows Then
                Dim elenco As New List(Of tabella_tipi_pagamenti)
                Dim obj As tabella_tipi_pagamenti

                While dr.Read()
                    obj = New tabella_tipi_pagamenti
                    With obj
                        .id_pagamento = dr("id_pagamento")
                        ' ToString turns a DBNull description into an empty string instead of
                        ' throwing.
                        .descrizione_pagamento = dr("descrizione_pagamento").ToString
                    End With
                    elenco.Add(obj)
                    obj = Nothing
                End While
                risultato = elenco
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore elenco record")
            risultato = Nothing
        End Try

        Return risultato
    End Function

    ''' <summary>
    ''' Looks up the row whose id equals obj.id_pagamento and ignores the other fields of obj. It
    ''' returns a new, fully filled object, or Nothing when no row matches or any error occurs.
    ''' </summary>
    Public Function dettagli_record(obj As tabella_tipi_pagamenti) As tabella_tipi_pagamenti
        Dim risultato As tabella_tipi_pagamenti = Nothing

        Try
            query = "SELECT id_pagamento,descrizione_pagamento," &
                "g1,r1,f1," &
                "g2,r2,f2," &
                "g3,r3,f3," &
                "g4,r4,f4," &
                "g5,r5,f5," &
                "g6,r6,f6,dsfe1 " &
                "FROM tipi_pagamenti  " &
                "WHERE id_pagamento=@id_pagamento"

            Dim cn As OleDbConnection = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()

            Dim cmd As OleDbCommand = New OleDbCommand

            ' The parameter can be added before the connection and text are set, because it is
            ' bound only when the reader executes.
            aggiungi_parametro(cmd, "@id_pagamento", OleDb.OleDbType.Integer, obj.id_pagamento)

            cmd.Connection = cn
            cmd.CommandText = query

            Dim dr As OleDbDataReader = cmd.ExecuteReader()


            If dr.HasRows Then
                ' Only the first row is read; id_pagamento is the primary key, so there is at most
                ' one.
                dr.Read()

                Dim o As New tabella_tipi_pagamenti
                With o
                    .id_pagamento = dr("id_pagamento")
                    .descrizione_pagamento = dr("descrizione_pagamento").ToString

                    ' IsNumeric is False for DBNull, so an empty gN or rN column becomes 0 instead
                    ' of failing the cast: g1 null and r1 30.5 give giorni1 0 and rata1 30.5.
                    If IsNumeric(dr("g1")) Then
                        .giorni1 = dr("g1")
                    Else
                        .giorni1 = 0
                    End If
                    If IsNumeric(dr("r1")) Then
                        .rata1 = dr("r1")
                    Else
                        .rata1 = 0
                    End If
                    ' The fN columns are copied without a guard, so a DBNull here would throw,
                    ' land in the catch and make the whole method return Nothing.
                    .fine_mese1 = dr("f1")

                    If IsNumeric(dr("g2")) Then
                        .giorni2 = dr("g2")
                    Else
                        .giorni2 = 0
                    End If
                    If IsNumeric(dr("r2")) Then
                        .rata2 = dr("r2")
                    Else
                        .rata2 = 0
                    End If
                    .fine_mese2 = dr("f2")

                    If IsNumeric(dr("g3")) Then
                        .giorni3 = dr("g3")
                    Else
                        .giorni3 = 0
                    End If
                    If IsNumeric(dr("r3")) Then
                        .rata3 = dr("r3")
                    Else
                        .rata3 = 0
                    End If
                    .fine_mese3 = dr("f3")

                    If IsNumeric(dr("g4")) Then
                        .giorni4 = dr("g4")
                    Else
                        .giorni4 = 0
                    End If
                    If IsNumeric(dr("r4")) Then
                        .rata4 = dr("r4")
                    Else
                        .rata4 = 0
                    End If
                    .fine_mese4 = dr("f4")

                    If IsNumeric(dr("g5")) Then
                        .giorni5 = dr("g5")
                    Else
                        .giorni5 = 0
                    End If
                    If IsNumeric(dr("r5")) Then
                        .rata5 = dr("r5")
                    Else
                        .rata5 = 0
                    End If
                    .fine_mese5 = dr("f5")

                    If IsNumeric(dr("g6")) Then
                        .giorni6 = dr("g6")
                    Else
                        .giorni6 = 0
                    End If
                    If IsNumeric(dr("r6")) Then
                        .rata6 = dr("r6")
                    Else
                        .rata6 = 0
                    End If
                    .fine_mese6 = dr("f6")
                    ' ToString maps a null dsfe1 to an empty string, the same value the insert
                    ' stores for a Nothing description.
                    .descrizione_pagamento_fe = dr("dsfe1").ToString
                End With
                risultato = o
                o = Nothing
            End If
            dr.Close()
            dr = Nothing
            cmd.Dispose()
            cmd = Nothing
            cn.Close()
            cn.Dispose()
            cn = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            risultato = Nothing
        End Try

        Return risultato
    End Function

    ''' <summary>
    ''' Hands out the next value of counter 50 in the indici table: it reads numeroindice, adds one,
    ''' writes the result back and returns it, all inside one transaction. A stored 41 becomes 42
    ''' and 42 is returned. Any error, including a missing row 50, returns -1, and the rollback
    ''' leaves the stored value unchanged.
    ''' </summary>
    Public Function contatore_record() As Integer
        Dim risultato As Integer
        Dim trans As OleDbTransaction = Nothing
        Dim cn As OleDbConnection = Nothing
        Dim dr_codice As OleDbDataReader = Nothing

        Try
            risultato = -1
            Dim cmd_read, cmd_upd As OleDbCommand
            Dim indice As Integer

            cn = New OleDbConnection
            cn.ConnectionString = stringa_di_connesione
            cn.Open()

            trans = cn.BeginTransaction()

            cmd_read = New OleDbCommand

            query = "SELECT * FROM indici WHERE idindice=50"

            cmd_read.Connection = cn
            cmd_read.CommandText = query
            ' The read must also be enlisted in the transaction, because the connection has one
            ' pending.
            cmd_read.Transaction = trans
            dr_codice = cmd_read.ExecuteReader()

            indice = 0
            ' If row 50 is missing, Read returns False and the Item access below throws, which
            ' sends control to the catch and yields -1.
            dr_codice.Read()
            indice = dr_codice.Item("numeroindice")

            indice += 1

            ' The reader is closed before the update because an OleDb connection cannot run
            ' another command while a reader is open on it.
            dr_codice.Close()
            dr_codice = Nothing

            cmd_upd = New OleDbCommand
            ' The new value is an Integer, so concatenating it into the SQL text adds only digits.
            query = "UPDATE indici SET numeroindice=" & indice & " WHERE idindice=50"
            cmd_upd.Connection = cn
            cmd_upd.CommandText = query
            cmd_upd.Transaction = trans
            cmd_upd.ExecuteNonQuery()

            cmd_read.Dispose()
            cmd_read = Nothing

            cmd_upd.Dispose()
            cmd_upd = Nothing

            trans.Commit()
            trans.Dispose()
            trans = Nothing

            cn.Dispose()
            cn.Close()
            cn = Nothing

            risultato = indice
        Catch ex As Exception
            ' Closes a reader left open by a failure between ExecuteReader and Close, before the
            ' rollback.
            If dr_codice IsNot Nothing Then dr_codice.Close()
            If trans IsNot Nothing Then
                trans.Rollback()
                trans.Dispose()
                trans = Nothing
            End If

            If cn IsNot Nothing Then cn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            risultato = -1
        End Try

        Return risultato
    End Function

End Class
