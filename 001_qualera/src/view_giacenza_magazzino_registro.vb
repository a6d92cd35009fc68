Public Class view_giacenza_magazzino_registro

End Class
