' Holds one category row in memory as three read-write properties, each backed by a private field.
' It does no validation and no database access of its own, so id_sian and id_categoria keep the
' Integer default 0 until they are set.
Imports System.Data.OleDb
Public Class tabella_categorie_sian
    Private pid As Integer
    Private pdesc As String
    Private pidsian As Integer

    Public Property id_sian As Integer
        Get
            Return pidsian
        End Get
        Set(ByVal value As Integer)
            pidsian = value
        End Set
    End Property

    Public Property descrizione_categoria As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property

    Public Property id_categoria As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property


End Class
