''' <summary>
''' Holds one agent record as four independent values: a numeric id, a display name, a code and a
''' default flag. Each is stored and returned unchanged, with no checks and nothing derived from the
''' others.
''' </summary>
Public Class model_agenti
    Private pid As Integer
    Private pdn As String
    Private pcodag As String
    Private ppredag As Boolean

    Public Property predefinito() As Boolean
        Get
            Return ppredag
        End Get
        Set(ByVal value As Boolean)
            ppredag = value
        End Set
    End Property

    Public Property codice_agente() As String
        Get
            Return pcodag
        End Get
        Set(ByVal value As String)
            pcodag = value
        End Set
    End Property

    Public Property denominazione_agente() As String
        Get
            Return pdn
        End Get
        Set(ByVal value As String)
            pdn = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes pid; a new instance reports 0 until a caller assigns an id.
    ''' </summary>
    Public Property id_gente() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
