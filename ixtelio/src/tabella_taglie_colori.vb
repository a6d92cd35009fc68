' Carries one size and colour variant of an article between manager_tabella_taglie_colori and its
' callers. Which properties get filled depends on the query: listings set taglia, colore and
' barcode, the barcode lookup also sets fk_articolo, and the stock listing sets giacenza instead
' of barcode.
Imports System
Imports System.Data.OleDb
Public Class tabella_taglie_colori
    Private pfkart As Integer
    Private pcol As String
    Private ptagl As String
    Private pbc As String
    Private pqta As Double
    Private pgc As Double
    ''' <summary>
    ''' Net quantity from elenco_record_giacenza, equal to total carico minus total scarico for one
    ''' taglia and colore.
    ''' </summary>
    Public Property giacenza() As Double
        Get
            Return pgc
        End Get
        Set(ByVal value As Double)
            pgc = value
        End Set
    End Property
    ''' <summary>
    ''' Not filled or read by any method of manager_tabella_taglie_colori.
    ''' </summary>
    Public Property qta() As Double
        Get
            Return pqta
        End Get
        Set(ByVal value As Double)
            pqta = value
        End Set
    End Property

    Public Property barcode() As String
        Get
            Return pbc
        End Get
        Set(ByVal value As String)
            pbc = value
        End Set
    End Property

    Public Property taglia() As String
        Get
            Return ptagl
        End Get
        Set(ByVal value As String)
            ptagl = value
        End Set
    End Property
    Public Property colore() As String
        Get
            Return pcol
        End Get
        Set(ByVal value As String)
            pcol = value
        End Set
    End Property
    Public Property fk_articolo() As Integer
        Get
            Return pfkart
        End Get
        Set(ByVal value As Integer)
            pfkart = value
        End Set
    End Property

End Class
