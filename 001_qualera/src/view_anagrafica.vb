Public Class view_anagrafica
    Public Property id_anagrafica As Integer
End Class
