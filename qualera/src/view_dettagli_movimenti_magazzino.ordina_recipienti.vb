Imports ixtelio

Partial Public Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Orders the recipients owned by the company before the rented ones, then by code.
    ''' </summary>
    Private Function proprietà(ByVal x As tabella_recipienti, ByVal y As tabella_recipienti) As Integer
        Dim esito As Integer = x.affitto.CompareTo(y.affitto)
        If esito = 0 Then esito = String.Compare(x.codice_recipiente, y.codice_recipiente, True)
        Return esito
    End Function

    ''' <summary>
    ''' Orders the recipients by their position in the warehouse, then by code.
    ''' </summary>
    Private Function sortarray_recipienti(ByVal x As tabella_recipienti, ByVal y As tabella_recipienti) As Integer
        Dim esito As Integer = x.posizione.CompareTo(y.posizione)
        If esito = 0 Then esito = String.Compare(x.codice_recipiente, y.codice_recipiente, True)
        Return esito
    End Function

End Class
