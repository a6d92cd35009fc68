''' <summary>
''' Griglia usata da tutte le maschere di elenco: una DataGridView con le stesse proprietà,
''' le maschere ne impostano l'aspetto nel proprio designer.
''' </summary>
Public Class custom_grid
    Inherits DataGridView

End Class
