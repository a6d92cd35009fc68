' Holds one cultivar row in memory as a plain pair of read-write properties, an integer id and a
' description, with no checks and no database access.
Imports System.Data.OleDb
Public Class tabella_cultivar
    Private pid As Integer
    Private pdesc As String

    Public Property descrizione_cultivar As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property

    Public Property id_cultivar As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property


End Class
