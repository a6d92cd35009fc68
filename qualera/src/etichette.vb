''' <summary>
''' Holds the fields of one label as strings behind read/write properties. The price is the only one
''' that converts: its Double is stored as text on set and parsed back on read.
''' </summary>
Public Class etichette
    Private pcd As String
    Private pds As String
    Private ptp As String
    Private pbc As String
    Private ppz As String
    Public Property barcode() As String
        Get
            Return pbc
        End Get
        Set(ByVal value As String)
            pbc = value
        End Set
    End Property
    Public Property prezzo() As Double
        Get
            ' Parses the stored text with the current culture, matching the formatting used by the
            ' setter.
            Return CDbl(ppz)
        End Get
        Set(ByVal value As Double)
            ' Formats with the current culture, so a comma or a point may end up as the decimal
            ' separator.
            ppz = CStr(value)
        End Set
    End Property
    Public Property tipologia() As String
        Get
            Return ptp
        End Get
        Set(ByVal value As String)
            ptp = value
        End Set
    End Property
    Public Property descrizione() As String
        Get
            Return pds
        End Get
        Set(ByVal value As String)
            pds = value
        End Set
    End Property
    Public Property codice() As String
        Get
            Return pcd
        End Get
        Set(ByVal value As String)
            pcd = value
        End Set
    End Property
End Class
