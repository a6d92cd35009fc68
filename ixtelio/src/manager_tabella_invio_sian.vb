' Reads and writes rows of the invio_sian table over OLE DB, turning each row into a
' tabella_invio_sian object. It also hands out counters, one from the indici table and one from
' invio_sian itself, and returns the flagged default row of aspetto. Every database method opens
' its own connection from the string given to the constructor and closes it before returning. Each
' runs one statement, or a read followed by a write, inside a transaction. The other methods need
' the table that crea_tabella makes. Caught failures end in a return value of False, Nothing or
' -1, mostly with a message box, instead of an exception.
Imports System.Data.OleDb

Public Class manager_tabella_invio_sian
    ''' <summary>
    ''' Every method assigns this before using it, so it only holds the SQL of the latest call and
    ''' carries nothing from one call to the next.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' Set once in the constructor. Each method builds a fresh OleDbConnection from it, so no
    ''' connection stays open between calls.
    ''' </summary>
    Private stringa_di_connesione As String

    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

#Region "TABELLA "

    ''' <summary>
    ''' Creates invio_sian with Jet/ACE column types, where YESNO is the boolean type. Any
    ''' exception, for example because the table already exists, gives False with no message. The
    ''' table has no key, so later inserts accept duplicate rows.
    ''' </summary>
    Function crea_tabella() As Boolean
        Dim result As Boolean = False

        Try

            Dim sqlcmd As OleDbCommand
            Dim sqlconn As New OleDbConnection
            query = "CREATE TABLE invio_sian (progr INTEGER,dataop DATE,nomefile VARCHAR(250),notefile VARCHAR(255),tp VARCHAR(255),statofile YESNO)"

            sqlconn.ConnectionString = stringa_di_connesione
            sqlconn.Open()

            sqlcmd = New OleDbCommand(query, sqlconn)
            sqlcmd.ExecuteNonQuery()
            sqlcmd = Nothing
            sqlconn.Close()
            sqlconn = Nothing
            result = True
        Catch ex As Exception
            result = False
        End Try
        Return result

    End Function

    ''' <summary>
    ''' Inserts one row built from obj and returns True once the transaction commits. Appending ""
    ''' turns a Nothing string into an empty one. On failure it rolls back if a transaction was
    ''' begun, shows the error and returns False.
    ''' </summary>
    Function inserimento_record(ByVal obj As tabella_invio_sian) As Boolean
        Dim result As Boolean = False
        Dim transazione As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection
        Try

            Dim cmd As OleDbCommand

            conn.ConnectionString = stringa_di_connesione


            conn.Open()
            transazione = conn.BeginTransaction

            cmd = New OleDbCommand
            cmd.Connection = conn


            ' OleDb binds parameters by position, not by name, so the aggiungi_parametro calls
            ' below must keep the column order of this VALUES list: progr, dataop, nomefile,
            ' notefile, statofile, tp.
            query = "INSERT INTO invio_sian (progr,dataop,nomefile,notefile,statofile,tp) VALUES (@progr,@dataop,@nomefile,@notefile,@statofile,@tp)"

            aggiungi_parametro(cmd, "@progr", OleDbType.Integer, obj.progressivo)
            aggiungi_parametro(cmd, "@dataop", OleDbType.Date, obj.data)
            aggiungi_parametro(cmd, "@nomefile", OleDbType.VarChar, obj.nome_file & "")
            aggiungi_parametro(cmd, "@notefile", OleDbType.VarChar, obj.note & "")
            aggiungi_parametro(cmd, "@statofile", OleDbType.Boolean, obj.stato)

            aggiungi_parametro(cmd, "@tp", OleDbType.VarChar, obj.tipo & "")
            cmd.CommandText = query
            cmd.Transaction = transazione

            cmd.ExecuteNonQuery()
            transazione.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            result = True
        Catch ex As Exception
            ' The transaction is still Nothing if Open or BeginTransaction threw, which is why the
            ' rollback is guarded here.
            If transazione IsNot Nothing Then transazione.Rollback()
            If conn IsNot Nothing Then conn.Dispose()
            result = False

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try

        Return result
    End Function

    ''' <summary>
    ''' Rewrites notefile and statofile on every row whose nomefile equals obj.nome_file, leaving
    ''' progr, dataop and tp as they were. A name that matches no row is not an error: zero rows
    ''' change and True is still returned. conferma_aggiornamento runs only after the commit and
    ''' cleanup have succeeded.
    ''' </summary>
    Function aggiornamento_record(ByVal obj As tabella_invio_sian) As Boolean
        Dim result As Boolean = False
        Dim transazione As OleDbTransaction = Nothing
        Try

            Dim cmd As OleDbCommand
            Dim conn As New OleDbConnection

            conn.ConnectionString = stringa_di_connesione


            conn.Open()
            transazione = conn.BeginTransaction

            cmd = New OleDbCommand
            cmd.Connection = conn

            ' Bound by position, so the parameters go in as notes, state, then the file name used
            ' by the WHERE clause.
            query = "UPDATE invio_sian SET notefile=@notefile,statofile=@statofile WHERE nomefile=@nomefile"


            aggiungi_parametro(cmd, "@notefile", OleDbType.VarChar, obj.note & "")
            aggiungi_parametro(cmd, "@statofile", OleDbType.Boolean, obj.stato)
            aggiungi_parametro(cmd, "@nomefile", OleDbType.VarChar, obj.nome_file & "")

            cmd.CommandText = query
            cmd.Transaction = transazione

            cmd.ExecuteNonQuery()
            transazione.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            result = True

            conferma_aggiornamento()

        Catch ex As Exception
            transazione.Rollback()
            result = False

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try

        Return result
    End Function

    ''' <summary>
    ''' Runs the same UPDATE as aggiornamento_record, with the same parameter order and error
    ''' handling, but ends without calling conferma_aggiornamento.
    ''' </summary>
    Function aggiornamento_stato_note(ByVal obj As tabella_invio_sian) As Boolean
        Dim result As Boolean = False
        Dim transazione As OleDbTransaction = Nothing
        Try

            Dim cmd As OleDbCommand
            Dim conn As New OleDbConnection

            conn.ConnectionString = stringa_di_connesione


            conn.Open()
            transazione = conn.BeginTransaction

            cmd = New OleDbCommand
            cmd.Connection = conn

            query = "UPDATE invio_sian SET notefile=@notefile,statofile=@statofile WHERE nomefile=@nomefile "


            aggiungi_parametro(cmd, "@notefile", OleDbType.VarChar, obj.note & "")
            aggiungi_parametro(cmd, "@statofile", OleDbType.Boolean, obj.stato)
            aggiungi_parametro(cmd, "@nomefile", OleDbType.VarChar, obj.nome_file & "")
            cmd.CommandText = query
            cmd.Transaction = transazione

            cmd.ExecuteNonQuery()
            transazione.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            result = True


        Catch ex As Exception
            transazione.Rollback()
            result = False

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")

        End Try

        Return result
    End Function

    ''' <summary>
    ''' First asks for confirmation in a Yes/No box titled titolo_libreria; on No it returns False
    ''' without opening the database. Otherwise it deletes every row whose nomefile matches, so rows
    ''' sharing a file name all go. A name with no match still returns True.
    ''' </summary>
    Function elimina_record(ByVal obj As tabella_invio_sian) As Boolean
        Dim result As Boolean = False

        result = False
        'messaggio di conferma per eliminazione record
        Dim message As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If message = vbNo Then
            result = False
            Return result
        End If
        Dim transazione As OleDbTransaction = Nothing
        Try

            Dim cmd As OleDbCommand
            Dim conn As New OleDbConnection

            conn.ConnectionString = stringa_di_connesione

            conn.Open()
            transazione = conn.BeginTransaction

            cmd = New OleDbCommand
            cmd.Connection = conn
            query = "DELETE FROM invio_sian  WHERE nomefile=@nomefile"
            ' There is only one placeholder, and binding is by position, so this value fills
            ' @nomefile whatever name is passed here.
            aggiungi_parametro(cmd, "@nome_file", OleDbType.VarChar, obj.nome_file & "")
            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            transazione.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            result = True

        Catch ex As Exception
            transazione.Rollback()
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try


        Return result
    End Function

    ''' <summary>
    ''' Performs the same delete as elimina_record but with no prompt, so the rows go as soon as it
    ''' is called.
    ''' </summary>
    Function elimina_record_elenco(ByVal obj As tabella_invio_sian) As Boolean
        Dim result As Boolean = False
        Dim transazione As OleDbTransaction = Nothing
        Try

            Dim cmd As OleDbCommand
            Dim conn As New OleDbConnection

            conn.ConnectionString = stringa_di_connesione

            conn.Open()
            transazione = conn.BeginTransaction

            cmd = New OleDbCommand
            cmd.Connection = conn
            query = "DELETE FROM invio_sian  WHERE nomefile=@nomefile"
            aggiungi_parametro(cmd, "@nome_file", OleDbType.VarChar, obj.nome_file & "")
            cmd.CommandText = query
            cmd.Transaction = transazione
            cmd.ExecuteNonQuery()
            transazione.Commit()
            cmd.Dispose()
            cmd = Nothing
            transazione.Dispose()
            transazione = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing
            result = True

        Catch ex As Exception
            transazione.Rollback()
            result = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try


        Return result
    End Function

    ''' <summary>
    ''' Lists the rows of one tp, newest dataop first. If both dal and al parse as dates, the list
    ''' is limited to that inclusive range; if either does not parse, the date filter is dropped and
    ''' every row of that tp is returned. The result is Nothing, not an empty list, when nothing
    ''' matches or an error occurs.
    ''' </summary>
    Function elenco_record(ByVal dal As String, ByVal al As String, ByVal tipo As String) As List(Of tabella_invio_sian)
        Dim result As List(Of tabella_invio_sian) = Nothing
        Dim conn As New OleDbConnection
        Dim reader As OleDbDataReader = Nothing

        Try

            query = "SELECT progr,dataop,nomefile,notefile,statofile,tp FROM invio_sian"

            If IsDate(dal) And IsDate(al) Then
                Dim datadal, dataal As Date
                ' These assignments convert the strings by the current culture's date rules. Only
                ' the date part then goes into a month-first #...# literal, the form Jet/ACE SQL
                ' reads. Because the literal has no time, a dataop carrying a time later on the al
                ' day falls outside BETWEEN.
                datadal = dal
                dataal = al
                query = query & " WHERE dataop BETWEEN  #" & datadal.ToString("MM/dd/yyyy") & "# AND #" & dataal.ToString("MM/dd/yyyy") & "#"
                ' The dates are written into the text, so @tp stays the only placeholder in both
                ' branches and the single parameter added below fits either one.
                query = query & " AND tp=@tp"

            Else
                query = query & " WHERE tp=@tp"

            End If


            query = query & " ORDER BY dataop DESC"

            Dim cmd As OleDbCommand


            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            cmd = New OleDbCommand
            cmd.Connection = conn
            cmd.CommandText = query
            aggiungi_parametro(cmd, "@tp", OleDbType.VarChar, tipo & "")

            reader = cmd.ExecuteReader()

            ' When there are no rows, result is left as Nothing rather than set to an empty list.
            If reader.HasRows Then
                Dim list As New List(Of tabella_invio_sian)
                While reader.Read()
                    Dim x As New tabella_invio_sian
                    With x
                        .progressivo = reader.Item("progr")
                        .data = reader.Item("dataop")
                        ' The text columns pass through ToString, which turns a NULL into an empty
                        ' string. progr, dataop and statofile are assigned as read.
                        .nome_file = reader.Item("nomefile").ToString
                        .note = reader.Item("notefile").ToString
                        .stato = reader.Item("statofile")
                        .tipo = reader.Item("tp").ToString

                    End With

                    list.Add(x)
                    x = Nothing
                End While
                result = list
            End If

            reader.Close()
            reader = Nothing

            cmd.Dispose()
            cmd = Nothing

            conn.Close()
            conn.Dispose()
            conn = Nothing
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            If conn IsNot Nothing Then conn.Dispose()

            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            result = Nothing
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Finds the row whose progr and dataop both equal obj's and builds a new object from the first
    ''' match, ignoring any others. Nothing is returned when no row matches or on error, with the
    ''' error shown under its own title.
    ''' </summary>
    Function dettagli_record(ByVal obj As tabella_invio_sian) As tabella_invio_sian
        Dim result As tabella_invio_sian = Nothing

        Try

            query = "SELECT progr,dataop,nomefile,notefile,statofile,tp FROM invio_sian  WHERE progr=@progr AND dataop=@dataop"

            Dim cmd As OleDbCommand
            Dim conn As New OleDbConnection
            Dim reader As OleDbDataReader


            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            cmd = New OleDbCommand

            ' Adding parameters before setting the connection is fine; OleDb only needs them in
            ' placeholder order, progr then dataop.
            aggiungi_parametro(cmd, "@progr", OleDbType.Integer, obj.progressivo)
            aggiungi_parametro(cmd, "@dataop", OleDbType.Date, obj.data)

            cmd.Connection = conn
            cmd.CommandText = query

            reader = cmd.ExecuteReader()
            If (reader.HasRows = True) Then
                reader.Read()

                Dim x As New tabella_invio_sian
                With x

                    .progressivo = reader.Item("progr")
                    .data = reader.Item("dataop")
                    .nome_file = reader.Item("nomefile").ToString
                    .note = reader.Item("notefile").ToString
                    .stato = reader.Item("statofile")
                    .tipo = reader.Item("tp").ToString

                End With
                result = x
                x = Nothing

            End If

            reader.Close()
            reader = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            result = Nothing
        End Try

        Return result
    End Function

    'contatore
    Function contatore_record(ByVal obj As tabella_invio_sian) As Integer
        Dim result As Integer
        Dim transazione As OleDbTransaction = Nothing
        Dim conn As New OleDbConnection
        Dim reader As OleDbDataReader = Nothing

        Try

            result = -1

            Dim cmd As OleDbCommand
            Dim cmd2 As OleDbCommand
            Dim numero As Integer

            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            transazione = conn.BeginTransaction

            cmd = New OleDbCommand

            query = "SELECT * FROM indici WHERE idindice=23"
            cmd.Connection = conn
            cmd.CommandText = query
            cmd.Transaction = transazione

            reader = cmd.ExecuteReader()
            numero = 0

            Dim x As Boolean
            x = reader.Read()

            numero = reader.Item("numeroindice")

            numero = numero + 1

            ' The reader has to be closed before cmd2 runs, because a connection with an open data
            ' reader cannot execute another command.
            reader.Close()
            reader = Nothing

            cmd2 = New OleDbCommand

            ' Same idindice filter and same transaction as the read, so a rollback leaves the
            ' stored counter unchanged.
            query = "UPDATE indici SET numeroindice=" & numero & " WHERE idindice=23"
            cmd2.Connection = conn
            cmd2.CommandText = query
            cmd2.Transaction = transazione
            cmd2.ExecuteNonQuery()
            cmd.Dispose()
            cmd = Nothing
            cmd2.Dispose()
            cmd2 = Nothing

            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing

            conn.Dispose()
            conn.Close()
            conn = Nothing

            result = numero

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            transazione.Rollback()
            transazione.Dispose()
            transazione = Nothing
            If conn IsNot Nothing Then conn.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Contatore record")
            result = -1
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Returns the next progr for one dataop and tp pair: the highest stored progr for that pair
    ''' plus one. Numbering therefore restarts at 1 for each new date and type; with progr 1 to 4
    ''' already stored for that pair it returns 5. -1 means failure.
    ''' </summary>
    Function contatore_numero_operazione(ByVal dataop As Date, ByVal tipo As String) As Integer
        Dim result As Integer
        Dim transazione As OleDbTransaction = Nothing
        Try


            result = -1

            Dim cmd As OleDbCommand
            Dim conn As New OleDbConnection
            Dim numero As Integer

            conn.ConnectionString = stringa_di_connesione


            conn.Open()
            ' Nothing is written here. The number is only taken once the caller inserts a row
            ' carrying it, and until then repeated calls return the same value.
            transazione = conn.BeginTransaction


            cmd = New OleDbCommand

            query = "SELECT TOP 1 progr FROM invio_sian WHERE dataop=@dataop AND tp=@tp ORDER BY progr DESC"



            cmd.Connection = conn

            aggiungi_parametro(cmd, "@dataop", OleDbType.Date, dataop)
            aggiungi_parametro(cmd, "@tp", OleDbType.VarChar, tipo & "")

            cmd.CommandText = query

            cmd.Transaction = transazione

            ' With no matching row, ExecuteScalar returns Nothing, which converts to 0 here. A
            ' stored top progr of 0 gives the same 0, and both cases lead to 1.
            numero = cmd.ExecuteScalar

            If numero = 0 Then ' se non ho record precedenti
                numero = 1
            Else
                numero = numero + 1
            End If


            cmd.Dispose()
            cmd = Nothing


            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing

            conn.Dispose()
            conn.Close()
            conn = Nothing

            result = numero

        Catch ex As Exception
            If transazione IsNot Nothing Then
                transazione.Rollback()
                transazione.Dispose()
            End If
            transazione = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            result = -1

        End Try
        Return result
    End Function

#End Region

    ''' <summary>
    ''' Returns the aspetto row whose ppred equals True as a tabella_aspetto. If several rows are
    ''' flagged, only the first the engine returns is used, since there is no ORDER BY. Nothing is
    ''' returned when none is flagged or on error.
    ''' </summary>
    Public Function record_predefinito() As tabella_aspetto
        Dim result As tabella_aspetto = Nothing

        Try

            query = "SELECT id_aspetto,descrizione_aspetto,ppred FROM aspetto  WHERE ppred=@ppred"

            Dim cmd As OleDbCommand
            Dim conn As New OleDbConnection
            Dim reader As OleDbDataReader


            conn.ConnectionString = stringa_di_connesione
            conn.Open()
            cmd = New OleDbCommand

            aggiungi_parametro(cmd, "@ppred", OleDbType.Boolean, True)


            cmd.Connection = conn
            cmd.CommandText = query

            reader = cmd.ExecuteReader()
            If (reader.HasRows = True) Then
                reader.Read()

                Dim x As New tabella_aspetto
                With x

                    .id_aspetto = reader.Item("id_aspetto")
                    .descrizione_aspetto = reader.Item("descrizione_aspetto").ToString
                    .predfinito = reader.Item("ppred")

                End With
                result = x
                x = Nothing

            End If

            reader.Close()
            reader = Nothing
            cmd.Dispose()
            cmd = Nothing
            conn.Close()
            conn.Dispose()
            conn = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Errore dettagli record")
            result = Nothing
        End Try

        Return result
    End Function

End Class
