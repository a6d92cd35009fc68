' Holds a causale entry: an integer id, a description and the predfinito flag, each a plain
' get/set with no validation.
Imports System.Data.OleDb
Public Class model_causali

    Private pid As Integer
    Private pdesc As String
    Private ppred As Boolean

    Public Property id_causale() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
    Public Property descrizione_causale() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property
    ''' <summary>
    ''' False until set; the class does not stop several causali from being flagged at once.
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
