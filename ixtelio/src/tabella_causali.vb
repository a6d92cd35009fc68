' Holds one row of the causali table: an integer id, a description and a default flag, which
' manager_tabella_causali reads and writes through plain get/set properties that apply no checks.
Imports System.Data.OleDb
Public Class tabella_causali
    Private pid As Integer
    Private pdesc As String
    Private ppred As Boolean

    Public Property predfinito() As Boolean
        Get
            Return Me.ppred
        End Get
        Set(ByVal Value As Boolean)
            Me.ppred = Value
        End Set
    End Property

    Public Property descrizione_causale() As String
        Get
            Return Me.pdesc
        End Get
        Set(ByVal Value As String)
            Me.pdesc = Value
        End Set
    End Property

    Public Property id_causale() As Integer
        Get
            Return Me.pid
        End Get
        Set(ByVal Value As Integer)
            Me.pid = Value
        End Set
    End Property
End Class
