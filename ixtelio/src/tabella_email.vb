''' <summary>
''' Carries one SMTP configuration together with one message. id_email, mittente, password, porta,
''' hostsmtp, ssl and credenziali match the parametri_email columns that manager_tabella_email reads
''' and writes, with password kept in the column password1. destinatario, oggetto and corpo are used
''' only when sending and are never saved; destinatario may hold several addresses separated by
''' semicolons. porta stays text and is converted to a number only at send time. Each property
''' stores and returns its value unchanged.
''' </summary>
Public Class tabella_email
    Private pid As Integer
    Private pfrom As String
    Private ppassw As String
    Private pport As String
    Private phost As String
    Private pssl As Boolean
    Private pcred As Boolean

#Region "Campi non persistenti"
    Private pto As String
    Private psubject As String
    Private pbody As String
#End Region

#Region "Proprietà non persitenti"
    Public Property id_email() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

    Public Property corpo() As String
        Get
            Return pbody
        End Get
        Set(ByVal value As String)
            pbody = value
        End Set
    End Property

    Public Property oggetto() As String
        Get
            Return psubject
        End Get
        Set(ByVal value As String)
            psubject = value
        End Set
    End Property

    Public Property destinatario() As String
        Get
            Return pto
        End Get
        Set(ByVal value As String)
            pto = value
        End Set
    End Property
#End Region

    Public Property credenziali() As Boolean
        Get
            Return pcred
        End Get
        Set(ByVal value As Boolean)
            pcred = value
        End Set
    End Property

    Public Property ssl() As Boolean
        Get
            Return pssl
        End Get
        Set(ByVal value As Boolean)
            pssl = value
        End Set
    End Property

    Public Property mittente() As String
        Get
            Return pfrom
        End Get
        Set(ByVal value As String)
            pfrom = value
        End Set
    End Property

    Public Property [password]() As String
        Get
            Return ppassw
        End Get
        Set(ByVal value As String)
            ppassw = value
        End Set
    End Property
    Public Property [porta]() As String
        Get
            Return pport
        End Get
        Set(ByVal value As String)
            pport = value
        End Set
    End Property


    Public Property hostsmtp() As String
        Get
            Return phost
        End Get
        Set(ByVal value As String)
            phost = value
        End Set
    End Property
End Class
