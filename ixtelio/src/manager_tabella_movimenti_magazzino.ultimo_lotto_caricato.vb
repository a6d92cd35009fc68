' Suggests a lot for a container by reading the highest lottorecipiente among its magazzino rows
' with a positive carico. It opens its own connection per call and closes it on both the success
' and the error path.
Imports System.Data.OleDb

Partial Public Class manager_tabella_movimenti_magazzino

    Public Function suggerisci_ultimo_lotto_caricato(idrec As Integer) As String
        Dim connessione As New OleDb.OleDbConnection(stringa_di_connesione)
        connessione.Open()

        Dim comando As OleDbCommand


        Try

            comando = New OleDbCommand
            ' Only rows with carico > 0 count, so the suggestion comes from loading movements.
            comando.CommandText = "SELECT  MAX(lottorecipiente) FROM magazzino WHERE fk_recipiente=" & idrec & " AND carico > 0"


            comando.Connection = connessione
            suggerisci_ultimo_lotto_caricato = comando.ExecuteScalar


            comando = Nothing
            connessione.Close()
            connessione = Nothing

        Catch ex As Exception
            ' Any failure, including in the query, yields an empty string instead of propagating.
            connessione.Close()
            connessione = Nothing
            suggerisci_ultimo_lotto_caricato = ""
        End Try

        Return suggerisci_ultimo_lotto_caricato

    End Function

End Class
