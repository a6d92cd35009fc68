''' <summary>
''' Holds one row of invio_sian, mapped as progressivo=progr, data=dataop, nome_file=nomefile,
''' note=notefile, stato=statofile and tipo=tp. String properties start as Nothing, and the manager
''' turns them into "" before writing.
''' </summary>
Public Class tabella_invio_sian
    ''' <summary>
    ''' pid backs progressivo and reads 0 until it is set, because Integer fields default to zero.
    ''' </summary>
    Private pid As Integer
    ''' <summary>
    ''' pdata backs data, and an unset row reads Date.MinValue rather than Nothing, because Date is
    ''' a value type.
    ''' </summary>
    Private pdata As Date
    Private pfile As String
    Private pnote As String
    ''' <summary>
    ''' pstato backs stato and starts False.
    ''' </summary>
    Private pstato As Boolean
    Private ptp As String

    ''' <summary>
    ''' Leaves every field at its default, so callers must set each property they need before using
    ''' the row.
    ''' </summary>
    Public Sub New()

    End Sub


#Region "PROPRIETA'"
    ''' <summary>
    ''' Each property here stores and returns its value unchanged, with no trimming or checks.
    ''' </summary>
    Public Property tipo() As String
        Get
            Return ptp
        End Get
        Set(ByVal value As String)
            ptp = value
        End Set
    End Property

    Public Property stato() As Boolean
        Get
            Return pstato
        End Get
        Set(ByVal value As Boolean)
            pstato = value
        End Set
    End Property

    Public Property note() As String
        Get
            Return pnote
        End Get
        Set(ByVal value As String)
            pnote = value
        End Set
    End Property

    Public Property nome_file() As String
        Get
            Return pfile
        End Get
        Set(ByVal value As String)
            pfile = value
        End Set
    End Property
    Public Property data() As Date
        Get
            Return pdata
        End Get
        Set(ByVal value As Date)
            pdata = value
        End Set
    End Property
    Public Property progressivo() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

#End Region
End Class
