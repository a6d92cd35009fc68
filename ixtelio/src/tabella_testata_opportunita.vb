''' <summary>
''' Carries one testata_opportunita header in memory, with each value in a private field behind a
''' plain property. id and anno together identify the header in every query of
''' manager_tabella_testata_opportunita, while dal, al and denominazione are the values that change.
''' </summary>
Public Class tabella_testata_opportunita
    Private pid As Integer
    Private panno As Integer
    Property id() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
    Property anno() As Integer
        Get
            Return panno
        End Get
        Set(ByVal value As Integer)
            panno = value
        End Set
    End Property
    Private pdal As Date
    Property dal() As Date
        Get
            Return pdal
        End Get
        Set(ByVal value As Date)
            pdal = value
        End Set
    End Property
    Private pal As Date
    Property al() As Date
        Get
            Return pal
        End Get
        Set(ByVal value As Date)
            pal = value
        End Set
    End Property
    Private pdn As String
    ''' <summary>
    ''' denominazione starts as Nothing; the manager saves it with an empty string appended.
    ''' </summary>
    Property denominazione() As String
        Get
            Return pdn
        End Get
        Set(ByVal value As String)
            pdn = value
        End Set
    End Property

End Class
