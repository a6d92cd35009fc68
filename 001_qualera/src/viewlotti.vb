Public Class viewlotti

End Class
