' Holds a categoria entry: an integer id, a description and a separate integer id_sian, each a
' plain get/set with no validation.
Imports System.Data.OleDb
Public Class model_categorie

    Private pid As Integer
    Private pdesc As String
    Private pidsian As Integer

    Public Property id_categoria() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
    Public Property descrizione_categoria() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property
    ''' <summary>
    ''' id_sian is independent of id_categoria and stays 0 until assigned.
    ''' </summary>
    Public Property id_sian() As Integer
        Get
            Return pidsian
        End Get
        Set(ByVal value As Integer)
            pidsian = value
        End Set
    End Property
End Class
