''' <summary>
''' Plain data holder for a payment reason; each property stores and returns its value as given,
''' with no checks.
''' </summary>
Public Class tabella_causali_pagamenti
    ''' <summary>
    ''' Each private field backs one property below, which reads and writes it directly: pid for
    ''' idcausale, pdscaus for descrizione_causale, psegno for segno, pass for assegno, pcdcs for
    ''' codice_causale.
    ''' </summary>
    Private pid As Integer
    Private pdscaus As String
    Private psegno As String
    Private pass As Boolean
    Private pcdcs As String

    Public Property codice_causale() As String
        Get
            Return pcdcs
        End Get
        Set(ByVal value As String)
            pcdcs = value
        End Set
    End Property

    Public Property assegno() As Boolean
        Get
            Return pass
        End Get
        Set(ByVal value As Boolean)
            pass = value
        End Set
    End Property

    Public Property segno() As String
        Get
            Return psegno
        End Get
        Set(ByVal value As String)
            psegno = value
        End Set
    End Property

    Public Property descrizione_causale() As String
        Get
            Return pdscaus
        End Get
        Set(ByVal value As String)
            pdscaus = value
        End Set
    End Property
    ''' <summary>
    ''' A new instance has idcausale 0, assegno False and the three string properties Nothing,
    ''' because no constructor or initializer sets the fields.
    ''' </summary>
    Public Property idcausale() As Integer
        Get
            Return pid
        End Get
        Set(value As Integer)
            pid = value
        End Set
    End Property

End Class
