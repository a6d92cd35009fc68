''' <summary>
''' Holds one row of the account table: id, user name, password and administrator flag. Each is a
''' property that reads and writes a private field with no checks. The manager class fills these
''' objects from data readers and reads them back to bind its query parameters.
''' </summary>
Public Class tabella_account
    Private pid As Integer
    Private puser As String
    Private ppassw As String
    Private pamm As Boolean


    Public Property amministratore As Boolean
        Get
            Return pamm
        End Get
        Set(value As Boolean)
            pamm = value
        End Set
    End Property
    Public Property password As String
        Get
            Return ppassw
        End Get
        Set(value As String)
            ppassw = value
        End Set
    End Property


    Public Property user As String
        Get
            Return puser
        End Get
        Set(value As String)
            puser = value

        End Set
    End Property

    Public Property id As Integer
        Get
            Return pid
        End Get
        Set(value As Integer)
            pid = value

        End Set
    End Property
End Class
