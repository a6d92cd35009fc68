Public Class view_imballo

End Class
