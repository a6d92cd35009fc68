Public Class viewFatturepassiveSdi

End Class
