''' <summary>
''' Holds one warehouse record: its id, name, id_sian string, a disattiva flag and a predefinito
''' flag. Each property reads and writes its private field directly with no checks, so any value is
''' kept as given, including Nothing for the strings. The integer and boolean fields start at 0 and
''' False.
''' </summary>
Public Class tabella_magazzini

    Private pid As Integer
    Private pdenominazione As String
    Private pidsian As String
    Private pdis As Boolean
    Private ppred As Boolean

    Public Property predefinito As Boolean
        Get
            Return Me.ppred
        End Get
        Set(value As Boolean)
            Me.ppred = value
        End Set
    End Property

    Public Property disattiva As Boolean
        Get
            Return Me.pdis
        End Get
        Set(value As Boolean)
            Me.pdis = value
        End Set
    End Property

    Public Property id_sian As String
        Get
            Return Me.pidsian
        End Get
        Set(value As String)
            Me.pidsian = value
        End Set
    End Property

    Public Property id_magazzino As Integer
        Get
            Return Me.pid
        End Get
        Set(value As Integer)
            Me.pid = value
        End Set
    End Property

    Public Property denominazione As String
        Get
            Return Me.pdenominazione
        End Get
        Set(value As String)
            Me.pdenominazione = value
        End Set
    End Property

End Class
