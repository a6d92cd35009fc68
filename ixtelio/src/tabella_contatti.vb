''' <summary>
''' Holds one contact row as plain get/set properties over private fields, with no validation or
''' conversion. manager_tabella_contatti fills it from query results and reads it to build command
''' parameters. The property annotazioni maps to the column annotazione. Text properties stay
''' Nothing until set, and the integers start at 0, which the manager's required-field check treats
''' as missing.
''' </summary>
Public Class tabella_contatti

    Private pid As Integer
    Private pfkanag As Integer
    Private pref As String
    Private ptel As String
    Private pfax As String
    Private pcell As String
    Private pemail As String
    Private pnt As String
    Private psel As Boolean

    Public Property seleziona As Boolean
        Get
            Return psel
        End Get
        Set(value As Boolean)
            psel = value
        End Set
    End Property

    Public Property annotazioni As String
        Get
            Return pnt
        End Get
        Set(value As String)
            pnt = value
        End Set
    End Property

    Public Property email As String
        Get
            Return pemail
        End Get
        Set(value As String)
            pemail = value
        End Set
    End Property

    Public Property cellulare As String
        Get
            Return pcell
        End Get
        Set(value As String)
            pcell = value
        End Set
    End Property

    Public Property fax As String
        Get
            Return pfax
        End Get
        Set(value As String)
            pfax = value
        End Set
    End Property

    Public Property telefono As String
        Get
            Return ptel
        End Get
        Set(value As String)
            ptel = value
        End Set
    End Property

    Public Property referente As String
        Get
            Return pref
        End Get
        Set(value As String)
            pref = value
        End Set
    End Property

    Public Property fk_anagrafica As Integer
        Get
            Return pfkanag
        End Get
        Set(value As Integer)
            pfkanag = value
        End Set
    End Property

    ''' <summary>
    ''' Primary key of the contatti row; 0 fails the manager's required-field check and -1 is
    ''' refused on insert.
    ''' </summary>
    Public Property id_contatto As Integer
        Get
            Return pid
        End Get
        Set(value As Integer)
            pid = value
        End Set
    End Property
End Class
