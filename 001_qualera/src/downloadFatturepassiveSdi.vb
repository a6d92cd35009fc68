Public Class downloadFatturepassiveSdi
    Public Property abilitaAruba As Boolean
End Class
