Public Class view_esporta_sian

End Class
