Public Class view_azienda

End Class
