' Holds one citta_comuni entry: an integer id, cap, citta, prov, codice_fisco and codice_istat as
' strings, plus three Boolean flags named vocicheiniziano, vocichecontengono and vocichefiniscono.
' Each member is a plain get/set over a private field.
Imports System.Data.OleDb
Public Class model_citta_comuni

    Private pid As Integer
    ''' <summary>
    ''' cap is a String, so leading zeros are kept exactly as given.
    ''' </summary>
    Private pcap As String
    Private pcitt As String
    ''' <summary>
    ''' pp backs prov.
    ''' </summary>
    Private pp As String
    Private pcodfisc As String
    ''' <summary>
    ''' codice_istat and codice_fisco are Strings, so their digits and leading zeros stay as
    ''' assigned and are never converted to numbers.
    ''' </summary>
    Private pcodistat As String
    ''' <summary>
    ''' The three flags are independent and this class never resets one when another is set, so all
    ''' three can be True at once.
    ''' </summary>
    Private pvcin As Boolean
    Private pvccont As Boolean
    Private pvcfin As Boolean

    Public Property vocichefiniscono() As Boolean
        Get
            Return pvcfin
        End Get
        Set(ByVal value As Boolean)
            pvcfin = value
        End Set
    End Property

    Public Property vocichecontengono() As Boolean
        Get
            Return pvccont
        End Get
        Set(ByVal value As Boolean)
            pvccont = value
        End Set
    End Property
    Public Property vocicheiniziano() As Boolean
        Get
            Return pvcin
        End Get
        Set(ByVal value As Boolean)
            pvcin = value
        End Set
    End Property
    Public Property codice_istat() As String
        Get
            Return pcodistat
        End Get
        Set(ByVal value As String)
            pcodistat = value
        End Set
    End Property
    Public Property codice_fisco() As String
        Get
            Return pcodfisc
        End Get
        Set(ByVal value As String)
            pcodfisc = value
        End Set
    End Property
    Public Property citta() As String
        Get
            Return pcitt
        End Get
        Set(ByVal value As String)
            pcitt = value
        End Set
    End Property
    Public Property prov() As String
        Get
            Return pp
        End Get
        Set(ByVal value As String)
            pp = value
        End Set
    End Property
    Public Property cap() As String
        Get
            Return pcap
        End Get
        Set(ByVal value As String)
            pcap = value
        End Set
    End Property
    Public Property id_citta_comuni() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
