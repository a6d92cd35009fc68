Imports ixtelio

Partial Public Class view_lista_recipienti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Orders the recipients by their position in the warehouse, then by code.
    ''' </summary>
    Private Function sort_recipienti(ByVal x As tabella_recipienti, ByVal y As tabella_recipienti) As Integer
        Dim esito As Integer = x.posizione.CompareTo(y.posizione)
        If esito = 0 Then esito = String.Compare(x.codice_recipiente, y.codice_recipiente, True)
        Return esito
    End Function

    ''' <summary>
    ''' The order of sort_recipienti reversed.
    ''' </summary>
    Private Function sort_recipienti_inverso(ByVal x As tabella_recipienti, ByVal y As tabella_recipienti) As Integer
        Return sort_recipienti(y, x)
    End Function

End Class
