''' <summary>
''' One vehicle plate (targhe) of a subject.
''' </summary>
Public Class model_targhe

    Public Property fksoggetto As Integer
    Public Property id_targa As Integer
    Public Property soggetto As String
    Public Property targa As String

End Class
