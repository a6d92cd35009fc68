' Reads the magazzino table over OleDb with the connection string held in the field and returns
' the codusc values that occur in exactly one row, as strings.
Partial Public Class manager_tabella_movimenti_magazzino
    Private query As String
    Private stringa_di_connesione As String
#Region "trasferimento deposito"
    Public Function elencolottidiscaricopertrasferimento() As List(Of String)
        ' Stays Nothing when the Try block fails, so callers get Nothing after an error but a
        ' list, possibly empty, otherwise.
        Dim lista_ritorno As List(Of String) = Nothing
        'apro la connessione
        Dim connessione As New OleDb.OleDbConnection(stringa_di_connesione)
        ' Opened outside the Try, so a failure to open reaches the caller instead of the message
        ' box.
        connessione.Open()
        Try
            'stabilisco la query
            Dim query As String = "SELECT Count(codusc) AS cdusc,codusc FROM magazzino GROUP BY codusc HAVING Count(codusc)=1"
            'stabilisco il comando
            Dim command As New OleDb.OleDbCommand
            'associo la connessione
            command.Connection = connessione
            'associo la query
            command.CommandText = query
            Dim reader As OleDb.OleDbDataReader = command.ExecuteReader
            'chiudo il commando
            command = Nothing
            Dim lista As New List(Of String)
            ' For rows with codusc A, A and B, only B passes the HAVING filter and is added.
            If reader.HasRows Then
                Do While reader.Read
                    lista.Add(reader("codusc").ToString)
                Loop
            End If
            reader.Close()
            reader = Nothing
            connessione.Close()
            connessione = Nothing
            lista_ritorno = lista
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            connessione.Close()
            connessione = Nothing
        End Try
        Return lista_ritorno
    End Function

#End Region

End Class
