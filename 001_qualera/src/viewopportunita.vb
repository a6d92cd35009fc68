Public Class viewopportunita

End Class
