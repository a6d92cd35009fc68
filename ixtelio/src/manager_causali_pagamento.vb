' Stores and reads payment reasons in the causali_pagamento table of an OLE DB database, opening a
' short-lived connection in each method from the string given to the constructor. crea_tabella
' builds the table. The insert, update and delete methods each run one parameterized statement
' inside their own transaction, committing on success and rolling back on failure; they report
' errors in a message box and return False instead of throwing. The read methods turn each row
' into a tabella_causali_pagamenti object and return Nothing both when nothing is found and when
' an error occurs.
Imports System.Data.OleDb
Public Class manager_causali_pagamento
    ''' <summary>
    ''' Holds the SQL text of the method currently running; every method assigns it before use, so
    ''' its previous content never matters.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' Connection string captured by the constructor and applied to each connection this class
    ''' opens.
    ''' </summary>
    Dim stringa_di_connesione As String
    ''' <summary>
    ''' Only stores the connection string; no connection is opened until a method runs.
    ''' </summary>
    Public Sub New(ByVal connection_string As String)
        stringa_di_connesione = connection_string
    End Sub
    ''' <summary>
    ''' Creates the table with Access/Jet DDL types: AUTOINCREMENT makes the database assign
    ''' idcausale, and YESNO stores the assegno flag as a boolean. Returns True when the statement
    ''' runs. If it fails, for instance because the table already exists, the error text is shown
    ''' and False is returned.
    ''' </summary>
    Public Function crea_tabella() As Boolean
        Dim funzione_riuscita As Boolean = False
        Dim oleDBconnessione As OleDbConnection = Nothing
        Try
            query = "CREATE TABLE causali_pagamento " & _
          "(idcausale AUTOINCREMENT PRIMARY KEY," & _
          "descrizione_causale VARCHAR(50)," & _
          "segno VARCHAR(1)," & _
              "assegno YESNO," & _
              "codcaus VARCHAR(50))" 'creo la query che crea la tabella
            oleDBconnessione = New OleDbConnection
            Dim sqlComand As OleDbCommand
            oleDBconnessione.ConnectionString = stringa_di_connesione
            oleDBconnessione.Open()
            sqlComand = New OleDbCommand(query, oleDBconnessione)
            sqlComand.ExecuteNonQuery()
            sqlComand = Nothing
            oleDBconnessione.Close()
            ' Cleared after closing, so the Finally block disposes the connection only when an
            ' exception left it open.
            oleDBconnessione = Nothing
            funzione_riuscita = True
        Catch ex As Exception
            funzione_riuscita = False
            MsgBox(ex.Message)
        Finally
            If oleDBconnessione IsNot Nothing Then oleDBconnessione.Dispose()
        End Try
        Return funzione_riuscita
    End Function
    ''' <summary>
    ''' Adds one payment reason. idcausale is not sent because the database generates it. The row is
    ''' committed before conferma_inserimento is called, and True is returned only after both steps
    ''' finish.
    ''' </summary>
    Public Function inserimento_record(ByVal obj As tabella_causali_pagamenti) As Boolean
        Dim funzione_riuscita As Boolean = False
        Dim sqlTrans As OleDbTransaction = Nothing
        Dim oleDbconnessione As OleDbConnection = Nothing
        Try
            oleDbconnessione = New OleDbConnection
            oleDbconnessione.ConnectionString = stringa_di_connesione
            oleDbconnessione.Open()
            sqlTrans = oleDbconnessione.BeginTransaction()
            Dim cmd As New OleDbCommand
            cmd.Connection = oleDbconnessione
            ' OleDb binds parameters by position rather than by name, so the aggiungi_parametro
            ' calls below follow the order of the placeholders in this statement. Appending an
            ' empty string turns a Nothing text property into an empty value.
            query = "INSERT INTO causali_pagamento (descrizione_causale,segno,assegno,codcaus) VALUES (@descrizione_causale,@segno,@assegno,@codcaus)"
            '----------------------------------------------------------------------------------------
            aggiungi_parametro(cmd, "@descrizione_causale", OleDbType.VarChar, obj.descrizione_causale & "")
            aggiungi_parametro(cmd, "@segno", OleDbType.VarChar, obj.segno & "")
            ' assegno goes in without the empty-string fallback, as a Boolean parameter that
            ' matches the YESNO column.
            aggiungi_parametro(cmd, "@assegno", OleDbType.Boolean, obj.assegno)
            aggiungi_parametro(cmd, "@codcaus", OleDbType.VarChar, obj.codice_causale & "")
            '-----------------------------------------------------------------------------------------
            cmd.CommandText = query
            cmd.Transaction = sqlTrans
            cmd.ExecuteNonQuery()
            sqlTrans.Commit()
            cmd.Dispose()
            cmd = Nothing
            sqlTrans.Dispose()
            sqlTrans = Nothing
            oleDbconnessione.Close()
            oleDbconnessione.Dispose()
            oleDbconnessione = Nothing
            funzione_riuscita = True
            conferma_inserimento()
        Catch ex As Exception
            ' Undoes the insert if anything after BeginTransaction failed. On the success path
            ' sqlTrans has already been set to Nothing, so no rollback is attempted there.
            If sqlTrans IsNot Nothing Then sqlTrans.Rollback()
            funzione_riuscita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        Finally
            If oleDbconnessione IsNot Nothing Then oleDbconnessione.Dispose()
        End Try
        Return funzione_riuscita
    End Function
    ''' <summary>
    ''' Rewrites all four editable columns of the row whose idcausale matches obj.idcausale. The
    ''' number of affected rows is not read, so an id that matches nothing still returns True.
    ''' </summary>
    Public Function aggiornamento_record(ByVal obj As tabella_causali_pagamenti) As Boolean
        Dim funzione_riuscita As Boolean = False
        Dim sqlTrans As OleDbTransaction = Nothing
        Dim oleDbconnessione As OleDbConnection = Nothing
        Try
            oleDbconnessione = New OleDbConnection
            oleDbconnessione.ConnectionString = stringa_di_connesione
            oleDbconnessione.Open()
            sqlTrans = oleDbconnessione.BeginTransaction()
            Dim cmd As New OleDbCommand
            cmd.Connection = oleDbconnessione
            query = "UPDATE causali_pagamento SET descrizione_causale=@descrizione_causale,segno=@segno,assegno=@assegno,codcaus=@codcaus WHERE idcausale=@idcausale"
            '----------------------------------------------------------------------------------------
            aggiungi_parametro(cmd, "@descrizione_causale", OleDbType.VarChar, obj.descrizione_causale & "")
            aggiungi_parametro(cmd, "@segno", OleDbType.VarChar, obj.segno & "")
            aggiungi_parametro(cmd, "@assegno", OleDbType.Boolean, obj.assegno)
            aggiungi_parametro(cmd, "@codcaus", OleDbType.VarChar, obj.codice_causale & "")
            ' The key is added last because its placeholder is the last one in the UPDATE text;
            ' with positional binding, any other order would pair values with the wrong columns.
            aggiungi_parametro(cmd, "@idcausale", OleDbType.Integer, obj.idcausale)
            '-----------------------------------------------------------------------------------------
            cmd.CommandText = query
            cmd.Transaction = sqlTrans
            cmd.ExecuteNonQuery()
            sqlTrans.Commit()
            cmd.Dispose()
            cmd = Nothing
            sqlTrans.Dispose()
            sqlTrans = Nothing
            oleDbconnessione.Close()
            oleDbconnessione.Dispose()
            oleDbconnessione = Nothing
            funzione_riuscita = True
            conferma_aggiornamento()
        Catch ex As Exception
            If sqlTrans IsNot Nothing Then sqlTrans.Rollback()
            funzione_riuscita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        Finally
            If oleDbconnessione IsNot Nothing Then oleDbconnessione.Dispose()
        End Try
        Return funzione_riuscita
    End Function
    ''' <summary>
    ''' Asks the user to confirm before deleting, and an answer of No returns False without opening
    ''' a connection. Otherwise it removes the row with obj.idcausale, the only property read here.
    ''' </summary>
    Public Function elimina_record(ByVal obj As tabella_causali_pagamenti) As Boolean
        Dim funzione_riuscita As Boolean = False
        ' MsgBox returns a MsgBoxResult, which is stored as an Integer and compared with
        ' MsgBoxResult.No; any other answer goes on to the delete.
        Dim scelta As Integer = MsgBox("Sei sicuro di voler eliminare il record selezionato", MsgBoxStyle.YesNo, titolo_libreria)
        If scelta = MsgBoxResult.No Then
            funzione_riuscita = False
            Return funzione_riuscita
        End If
        Dim sqlTrans As OleDbTransaction = Nothing
        Try
            Dim oleDbconnessione As New OleDbConnection
            oleDbconnessione.ConnectionString = stringa_di_connesione
            oleDbconnessione.Open()
            sqlTrans = oleDbconnessione.BeginTransaction()
            Dim cmd As New OleDbCommand
            cmd.Connection = oleDbconnessione
            query = "DELETE FROM causali_pagamento  WHERE idcausale=@idcausale"
            '----------------------------------------------------------------------------------------
            aggiungi_parametro(cmd, "@idcausale", OleDbType.Integer, obj.idcausale)
            '-----------------------------------------------------------------------------------------
            cmd.CommandText = query
            cmd.Transaction = sqlTrans
            cmd.ExecuteNonQuery()
            sqlTrans.Commit()
            cmd.Dispose()
            cmd = Nothing
            sqlTrans.Dispose()
            sqlTrans = Nothing
            oleDbconnessione.Close()
            oleDbconnessione.Dispose()
            oleDbconnessione = Nothing
            funzione_riuscita = True
        Catch ex As Exception
            If sqlTrans IsNot Nothing Then sqlTrans.Rollback()
            funzione_riuscita = False
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return funzione_riuscita
    End Function
    ''' <summary>
    ''' Lists payment reasons sorted by codcaus, filtered only by obj.segno. A value of "+" keeps
    ''' rows with segno '+', "-" keeps rows with '-', and any other value, empty included, returns
    ''' every row. Returns Nothing, not an empty list, when no row matches or an error occurs, so
    ''' callers must test for Nothing.
    ''' </summary>
    Public Function elenco_record(ByVal obj As tabella_causali_pagamenti) As List(Of tabella_causali_pagamenti)
        Dim lista_record As List(Of tabella_causali_pagamenti) = Nothing
        Try
            query = "SELECT idcausale,descrizione_causale,segno,assegno,codcaus FROM causali_pagamento "
            If obj.segno = "+" Then
                query &= " WHERE segno='+'"
            End If
            If obj.segno = "-" Then
                query &= " WHERE segno='-'"
            End If
            ' The two If blocks exclude each other, so at most one WHERE is added; with segno "+"
            ' the final text ends in " WHERE segno='+' ORDER BY codcaus".
            query &= " ORDER BY codcaus"
            Dim oleDBconnessione As New OleDbConnection
            oleDBconnessione.ConnectionString = stringa_di_connesione
            oleDBconnessione.Open()
            Dim sqlComand As New OleDbCommand
            sqlComand.Connection = oleDBconnessione
            sqlComand.CommandText = query
            Dim tabella_record As OleDbDataReader = sqlComand.ExecuteReader
            ' The list is created only when rows exist, which is why an empty result comes back as
            ' Nothing.
            If tabella_record.HasRows Then
                lista_record = New List(Of tabella_causali_pagamenti)
                While tabella_record.Read
                    Dim rec As New tabella_causali_pagamenti
                    With rec
                        .idcausale = tabella_record("idcausale")
                        ' idcausale and assegno are assigned as read from the reader, while the
                        ' text columns go through ToString, which turns a DBNull into an empty
                        ' string.
                        .descrizione_causale = tabella_record("descrizione_causale").ToString
                        .segno = tabella_record("segno").ToString
                        .assegno = tabella_record("assegno")
                        .codice_causale = tabella_record("codcaus").ToString
                    End With
                    lista_record.Add(rec)
                End While
            End If
            tabella_record.Close()
            tabella_record = Nothing
            sqlComand.Dispose()
            sqlComand = Nothing
            oleDBconnessione.Close()
            oleDBconnessione.Dispose()
            oleDBconnessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            lista_record = Nothing
        End Try
        Return lista_record
    End Function
    ''' <summary>
    ''' Loads the row whose idcausale equals obj.idcausale. Because idcausale is the primary key, at
    ''' most one row can match, so a single Read is enough. Returns Nothing when the id is not found
    ''' or on error.
    ''' </summary>
    Public Function dettagli_record(ByVal obj As tabella_causali_pagamenti) As tabella_causali_pagamenti
        Dim record_trovato As tabella_causali_pagamenti = Nothing
        Dim oleDbconnessione As OleDbConnection = Nothing
        Dim tabella_record As OleDbDataReader = Nothing
        Try
            query = "SELECT idcausale,descrizione_causale,segno,assegno,codcaus FROM causali_pagamento WHERE idcausale=@idcausale"
            oleDbconnessione = New OleDbConnection
            oleDbconnessione.ConnectionString = stringa_di_connesione
            oleDbconnessione.Open()
            Dim sqlComand As New OleDbCommand
            'parametri query---
            aggiungi_parametro(sqlComand, "@idcausale", OleDbType.Integer, obj.idcausale)
            '------------------
            sqlComand.Connection = oleDbconnessione
            sqlComand.CommandText = query
            tabella_record = sqlComand.ExecuteReader
            If tabella_record.HasRows Then
                tabella_record.Read()
                Dim rec As New tabella_causali_pagamenti
                With rec
                    .idcausale = tabella_record("idcausale")
                    .descrizione_causale = tabella_record("descrizione_causale").ToString
                    .segno = tabella_record("segno").ToString
                    .assegno = tabella_record("assegno")
                    .codice_causale = tabella_record("codcaus").ToString
                End With
                record_trovato = rec
                rec = Nothing
            End If
            tabella_record.Close()
            ' Both references are cleared on success, so the Finally block closes and disposes
            ' only what an exception left open.
            tabella_record = Nothing
            sqlComand.Dispose()
            sqlComand = Nothing
            oleDbconnessione.Close()
            oleDbconnessione.Dispose()
            oleDbconnessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            record_trovato = Nothing
        Finally
            If tabella_record IsNot Nothing Then tabella_record.Close()
            If oleDbconnessione IsNot Nothing Then oleDbconnessione.Dispose()
        End Try
        Return record_trovato
    End Function
    ''' <summary>
    ''' Looks up a payment reason by obj.codice_causale instead of by id. crea_tabella gives codcaus
    ''' no unique constraint, so when several rows share a code only the first row returned is used;
    ''' with no ORDER BY, which row comes first is not fixed.
    ''' </summary>
    Public Function dettagli_record_per_codice(ByVal obj As tabella_causali_pagamenti) As tabella_causali_pagamenti
        Dim record_trovato As tabella_causali_pagamenti = Nothing
        Try
            query = "SELECT idcausale,descrizione_causale,segno,assegno,codcaus FROM causali_pagamento WHERE codcaus=@codcaus"
            Dim oleDbconnessione As New OleDbConnection
            oleDbconnessione.ConnectionString = stringa_di_connesione
            oleDbconnessione.Open()
            Dim sqlComand As New OleDbCommand
            'parametri query---
            aggiungi_parametro(sqlComand, "@codcaus", OleDbType.VarChar, obj.codice_causale & "")
            '------------------
            sqlComand.Connection = oleDbconnessione
            sqlComand.CommandText = query
            Dim tabella_record As OleDbDataReader = sqlComand.ExecuteReader
            If tabella_record.HasRows Then
                tabella_record.Read()
                Dim rec As New tabella_causali_pagamenti
                With rec
                    .idcausale = tabella_record("idcausale")
                    .descrizione_causale = tabella_record("descrizione_causale").ToString
                    .segno = tabella_record("segno").ToString
                    .assegno = tabella_record("assegno")
                    .codice_causale = tabella_record("codcaus").ToString
                End With
                record_trovato = rec
                rec = Nothing
            End If
            tabella_record.Close()
            tabella_record = Nothing
            sqlComand.Dispose()
            sqlComand = Nothing
            oleDbconnessione.Close()
            oleDbconnessione.Dispose()
            oleDbconnessione = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "DrateZo")
            record_trovato = Nothing
        End Try
        Return record_trovato
    End Function
End Class
