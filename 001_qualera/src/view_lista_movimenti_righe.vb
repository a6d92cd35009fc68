Public Class view_lista_movimenti_righe

End Class
