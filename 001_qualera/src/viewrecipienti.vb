Public Class viewrecipienti

End Class
