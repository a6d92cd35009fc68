' Holds one aspetto entry: an integer id, a description string and the predfinito flag, each a
' plain get/set over a private field with no validation.
Imports System.Data.OleDb
Public Class model_aspetto

    Private pid As Integer
    Private pdesc As String
    Private ppred As Boolean

    Public Property id_aspetto() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
    Public Property descrizione_aspetto() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property
    ''' <summary>
    ''' The Boolean is False until a caller sets it.
    ''' </summary>
    Public Property predfinito() As Boolean
        Get
            Return ppred
        End Get
        Set(ByVal value As Boolean)
            ppred = value
        End Set
    End Property
End Class
