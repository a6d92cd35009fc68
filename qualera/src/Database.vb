' Keeps one OLE DB connection and at most one transaction on it, in protected fields that derived
' classes share. apri_connessione creates the connection if needed and opens it with
' Module1.stringa_di_connesione; chiudi_connessione closes it and drops the object. The
' transaction methods need an open connection, and inizia_transazione must run before
' conferma_transazione or annulla_transazione, because those two act on objTr. Failures are not
' passed on as exceptions: each method shows a critical message box and returns False.
Imports System.Data.OleDb
Public Class Database

    Protected objcn As System.Data.OleDb.OleDbConnection
    Protected objTr As System.Data.OleDb.OleDbTransaction

    Public Function apri_connessione() As Boolean
        Dim bln As Boolean = False
        Try
            ' The connection object is created only once; after chiudi_connessione sets it to
            ' Nothing, the next call builds a new one.
            If IsNothing(objcn) = True Then
                objcn = New System.Data.OleDb.OleDbConnection
            End If
            ' The connection string is assigned only while the connection is closed, because
            ' OleDbConnection rejects a change on an open connection.
            If objcn.State = ConnectionState.Closed Then
                objcn.ConnectionString = Module1.stringa_di_connesione
                objcn.Open()
                bln = True
                Return bln
            End If
            ' An already-open connection returns True without being reopened; any other state,
            ' such as Broken or Connecting, falls through and returns False.
            If objcn.State = ConnectionState.Open Then
                bln = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - Apri connesione", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return bln
    End Function
    Public Function chiudi_connessione() As Boolean
        Dim bln As Boolean = False
        Try
            If IsNothing(objcn) = False Then
                If objcn.State = ConnectionState.Open Then
                    objcn.Close()
                    bln = True
                    ' Clearing the reference makes the next apri_connessione start from a new
                    ' connection object.
                    objcn = Nothing
                Else
                    ' A connection that exists but is not open reports an error, is still
                    ' discarded, and leaves the result False.
                    function_dll.msg_Errore_connesione_database()
                    objcn = Nothing
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - Chiudi connesione", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return bln
    End Function
    Function inizia_transazione() As Boolean
        Dim bln As Boolean = False
        Try
            ' If objcn is Nothing, reading State throws; the Catch shows the message and the
            ' method returns False.
            If objcn.State = ConnectionState.Open Then
                objTr = objcn.BeginTransaction
                bln = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - Inizia transazione", MsgBoxStyle.Critical, "DrateZo")
            bln = False
        End Try
        Return bln
    End Function
    Function conferma_transazione() As Boolean
        Dim bln As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                ' Commit runs against whatever objTr holds, so inizia_transazione must have
                ' succeeded on this same connection first.
                objTr.Commit()
                bln = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - Conferma transazione", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return bln
    End Function
    Function annulla_transazione() As Boolean
        Dim bln As Boolean = False
        Try
            If objcn.State = ConnectionState.Open Then
                ' Rollback discards the work done under objTr; the connection stays open and must
                ' still be closed with chiudi_connessione.
                objTr.Rollback()
                bln = True
            Else
                function_dll.msg_Errore_connesione_database()
            End If
        Catch ex As Exception
            MsgBox(ex.Message & " - Annulla transazione", MsgBoxStyle.Critical, "DrateZo")
        End Try
        Return bln
    End Function
End Class
