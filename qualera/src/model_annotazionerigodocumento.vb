''' <summary>
''' Holds one annotation text for document rows alongside its numeric id; both are plain fields, and
''' a new instance has id 0 and text Nothing.
''' </summary>
Public Class model_annotazionerigodocumento
    Private pid As Integer
    Private pds As String

    Public Property descrizione_annotazione() As String
        Get
            Return pds
        End Get
        Set(ByVal value As String)
            pds = value
        End Set
    End Property

    Public Property id_annotazione() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
