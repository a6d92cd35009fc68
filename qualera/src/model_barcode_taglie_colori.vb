' Holds one barcode entry with a taglia, a colore and an integer fk_articolo, plus two separate
' Double quantities, qta and giacenza. Every member is a plain get/set over a private field.
Imports System.Data.OleDb
Public Class model_barcode_taglie_colori

    Private pfkart As Integer
    Private pcol, ptagl, pbc As String
    ''' <summary>
    ''' qta and giacenza are stored separately and neither is derived from the other; as Doubles
    ''' they accept fractional values.
    ''' </summary>
    Private pqta As Double
    Private pgc As Double

    Public Property giacenza() As Double
        Get
            Return pgc
        End Get
        Set(ByVal value As Double)
            pgc = value
        End Set
    End Property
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
