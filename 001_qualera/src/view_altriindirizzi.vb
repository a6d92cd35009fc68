Public Class view_altriindirizzi

End Class
