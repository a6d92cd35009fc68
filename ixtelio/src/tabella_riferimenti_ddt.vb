' Keeps the links between delivery documents and invoices in the riferimenti_ddt table, each row
' holding a document id and year, an invoice id and year, and a text field. The manager opens a
' new connection per call; inserimento_record replaces the full set of links for one invoice in a
' single transaction, and elenco_record reads back the invoices linked to one document.
' tabella_riferimenti_ddt is the row object in both directions. Errors show a message box and
' surface as False or Nothing.
Imports System.Data.OleDb

Public Class manager_tabella_riferimenti_ddt
    Private query As String
    Private stringa_di_connesione As String
    Public Sub New(connection_string As String)
        stringa_di_connesione = connection_string
    End Sub

    ''' <summary>
    ''' The connection is opened before the Try, so a failure to open propagates to the caller
    ''' instead of returning False; only a failing CREATE TABLE is caught and turned into False.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim creato As Boolean = False
        Dim comando As OleDbCommand
        Dim connessione As OleDbConnection

        connessione = New OleDbConnection
        connessione.ConnectionString = stringa_di_connesione
        connessione.Open()
        Try
            query = "CREATE TABLE riferimenti_ddt " _
                    & "(idddt INTEGER,annoddt INTEGER,idfattura INTEGER,annofattura INTEGER,ds MEMO)"

            comando = New OleDbCommand(query, connessione)
            comando.ExecuteNonQuery()
            comando = Nothing
            connessione.Close()
            connessione = Nothing
            creato = True
        Catch ex As Exception
            connessione.Close()
            connessione = Nothing
            creato = False
        End Try

        Return creato
    End Function


    ''' <summary>
    ''' Deletes every existing row for the invoice given by idtestata and anno, then inserts one row
    ''' per list item. Both steps share one transaction, so an error during any insert also undoes
    ''' the delete and the old links stay. An empty list just removes the invoice's links.
    ''' </summary>
    Public Function inserimento_record(obj As List(Of tabella_riferimenti_ddt), idtestata As Integer, anno As Integer) As Boolean
        Dim inserito As Boolean = False
        Dim transazione As OleDbTransaction = Nothing
        Dim connessione As OleDbConnection = Nothing

        Try
            Dim comando As OleDbCommand

            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            transazione = connessione.BeginTransaction

            ' These values are Integers, so concatenating them into the SQL cannot inject text.
            query = "DELETE FROM riferimenti_ddt WHERE idfattura=" & idtestata & " AND annofattura=" & anno
            comando = New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            comando.Transaction = transazione
            comando.ExecuteNonQuery()
            comando.Dispose()
            comando = Nothing

            For i = 0 To obj.Count - 1
                comando = New OleDbCommand
                comando.Connection = connessione
                query = "INSERT INTO riferimenti_ddt " _
                       & "(idddt,annoddt,idfattura,annofattura,ds) " _
                       & "VALUES (@idddt,@annoddt,@idfattura,@annofattura,@ds)"

                ' Each inserted row takes its invoice id and year from the item itself, not from
                ' idtestata and anno, which only select the rows to delete; the calls stay in
                ' placeholder order because OleDb binds parameters by position.
                aggiungi_parametro(comando, "@idddt", OleDbType.Integer, obj.Item(i).id_ddt)
                aggiungi_parametro(comando, "@annoddt", OleDbType.Integer, obj.Item(i).anno_ddt & "")
                aggiungi_parametro(comando, "@idfattura", OleDbType.Integer, obj.Item(i).id_fattura)
                aggiungi_parametro(comando, "@annofattura", OleDbType.Integer, obj.Item(i).anno_fattura)
                aggiungi_parametro(comando, "@ds", OleDbType.VarChar, obj.Item(i).descrizione)
                comando.CommandText = query
                comando.Transaction = transazione
                comando.ExecuteNonQuery()
                comando.Dispose()
                comando = Nothing
            Next

            transazione.Commit()
            transazione.Dispose()
            transazione = Nothing

            connessione.Close()
            connessione.Dispose()
            connessione = Nothing
            inserito = True
        Catch ex As Exception
            If transazione IsNot Nothing Then transazione.Rollback()
            If connessione IsNot Nothing Then connessione.Dispose()
            inserito = False
            MsgBox(ex.Message, vbCritical, "Inserimento record")
        End Try

        Return inserito

    End Function

    ''' <summary>
    ''' Uses only id_ddt and anno_ddt of the argument to find the rows for one delivery document.
    ''' Returns Nothing when none match or on error.
    ''' </summary>
    Public Function elenco_record(obj As tabella_riferimenti_ddt) As List(Of tabella_riferimenti_ddt)
        Dim elenco As List(Of tabella_riferimenti_ddt) = Nothing
        Dim connessione As OleDbConnection = Nothing
        Dim da As OleDbDataReader = Nothing

        Try

            Dim comando As OleDbCommand


            query = "SELECT idfattura,annofattura,ds " _
                    & "FROM riferimenti_ddt WHERE idddt=" & obj.id_ddt & " AND annoddt=" & obj.anno_ddt
            connessione = New OleDbConnection
            connessione.ConnectionString = stringa_di_connesione
            connessione.Open()
            comando = New OleDbCommand
            comando.Connection = connessione
            comando.CommandText = query
            da = comando.ExecuteReader

            If da.HasRows Then
                Dim t_elenco As New List(Of tabella_riferimenti_ddt)
                While da.Read
                    Dim t_obj As New tabella_riferimenti_ddt
                    With t_obj
                        ' Only the invoice fields and text are filled; id_ddt and anno_ddt of each
                        ' returned item stay 0.
                        .id_fattura = da("idfattura")
                        .anno_fattura = CInt(da("annofattura").ToString)
                        .descrizione = da("ds")
                    End With
                    t_elenco.Add(t_obj)
                    t_obj = Nothing
                End While
                elenco = t_elenco
            End If

            da.Close()
            da = Nothing
            comando.Dispose()
            comando = Nothing
            connessione.Close()
            connessione.Dispose()
            connessione = Nothing

        Catch ex As Exception
            If da IsNot Nothing Then da.Close()
            If connessione IsNot Nothing Then connessione.Dispose()
            MsgBox(ex.Message, vbCritical, "Errore elenco record")
            elenco = Nothing
        End Try

        Return elenco
    End Function


End Class

''' <summary>
''' Row object for riferimenti_ddt: pid1 and panno1 back id_ddt and anno_ddt, pid2 and panno2 back
''' id_fattura and anno_fattura, and pds backs descrizione.
''' </summary>
Public Class tabella_riferimenti_ddt
    Private pid1, panno1 As Integer
    Private pid2, panno2 As Integer
    Private pds As String

    Public Property descrizione() As String
        Get
            Return pds
        End Get
        Set(ByVal value As String)
            pds = value
        End Set
    End Property

    Public Property anno_fattura() As Integer
        Get
            Return panno2
        End Get
        Set(ByVal value As Integer)
            panno2 = value
        End Set
    End Property


    Public Property id_fattura() As Integer
        Get
            Return pid2
        End Get
        Set(ByVal value As Integer)
            pid2 = value
        End Set
    End Property

    Public Property anno_ddt() As Integer
        Get
            Return panno1
        End Get
        Set(ByVal value As Integer)
            panno1 = value
        End Set
    End Property


    Public Property id_ddt() As Integer
        Get
            Return pid1
        End Get
        Set(ByVal value As Integer)
            pid1 = value
        End Set
    End Property

End Class
