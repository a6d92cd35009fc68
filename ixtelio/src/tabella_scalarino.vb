' Holds one scalarino row in memory: id maps to the id column and scalarino to the descrizione
' text read and written by manager_tabella_scalarino.
Imports System
Imports System.Data.OleDb
Public Class tabella_scalarino
    Private pscal As String
    Private pid As Integer

    Public Property id() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

    Public Property scalarino() As String
        Get
            Return pscal
        End Get
        Set(ByVal value As String)
            pscal = value
        End Set
    End Property

End Class
