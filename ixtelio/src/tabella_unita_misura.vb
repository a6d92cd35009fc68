''' <summary>
''' Plain data holder for one unita_misura row. Its three properties wrap private fields with no
''' checks, and manager_tabella_unita_misura fills and reads them, mapping predefinito to the pred
''' column.
''' </summary>
Public Class tabella_unita_misura

    'proprietà private
    Private pid As Integer
    Private pdesc As String
    Private ppred As Boolean

    Public Sub New()

    End Sub

#Region "     proprietà     "

    Public Property predefinito() As Boolean
        Get
            Return ppred
        End Get
        Set(ByVal value As Boolean)
            ppred = value
        End Set
    End Property

    Public Property descrizione_um() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property

    Public Property id_um() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

#End Region

End Class
