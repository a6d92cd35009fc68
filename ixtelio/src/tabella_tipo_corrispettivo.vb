''' <summary>
''' Holds one tipo corrispettivo row, an integer id and a description, which
''' manager_tabella_tipo_corrispettivo maps to columns id_tipocorr and descrizione_corr.
''' </summary>
Public Class tabella_tipo_corrispettivo

    Private pid As Integer
    Private pds As String

    Property descrizione As String
        Get
            Return pds
        End Get
        Set(value As String)
            pds = value
        End Set
    End Property

    Property id_tipocorrispettivo As Integer
        Get
            Return pid
        End Get
        Set(value As Integer)
            pid = value
        End Set
    End Property

End Class
