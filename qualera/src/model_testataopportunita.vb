''' <summary>
''' One price offer header (testata_opportunita); dal and al bound the search of the list.
''' </summary>
Public Class model_testataopportunita

    Public Property al As Date
    Public Property anno As Integer
    Public Property dal As Date
    Public Property denominazione As String
    Public Property id As Integer

End Class
