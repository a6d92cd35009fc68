''' <summary>
''' Holds one employee record as plain properties backed by private fields, with no validation or
''' logic. id is an Integer; denominazione, telefono, cellulare, email, banca, iban and bic are
''' Strings that read back as Nothing until set. ore_lavorative, data_inizio and data_fine wrap
''' fields declared without a type, so they are Object and return exactly what was stored, whether a
''' number, a date, Nothing or DBNull. Callers must convert those three values themselves.
''' </summary>
Public Class tabella_dipendenti
    Private pid As Integer
    Private pds As String
    Private ptel As String
    Private pcell As String
    Private pemail As String
    Private pbanca As String
    Private piban As String
    Private pbic As String
    Private porelav
    Private pdtiniz
    Private pdtfn

    Public Property data_fine() As Object
        Get
            Return pdtfn
        End Get
        Set(ByVal value As Object)
            pdtfn = value
        End Set
    End Property

    Public Property data_inizio() As Object
        Get
            Return pdtiniz
        End Get
        Set(ByVal value As Object)
            pdtiniz = value
        End Set
    End Property

    Public Property email() As String
        Get
            Return pemail
        End Get
        Set(ByVal value As String)
            pemail = value
        End Set
    End Property
    Public Property ore_lavorative() As Object
        Get
            Return porelav
        End Get
        Set(ByVal value As Object)
            porelav = value
        End Set
    End Property
    Public Property bic() As String
        Get
            Return pbic
        End Get
        Set(ByVal value As String)
            pbic = value
        End Set
    End Property
    Public Property iban() As String
        Get
            Return piban
        End Get
        Set(ByVal value As String)
            piban = value
        End Set
    End Property
    Public Property banca() As String
        Get
            Return pbanca
        End Get
        Set(ByVal value As String)
            pbanca = value
        End Set
    End Property

    Public Property cellulare() As String
        Get
            Return pcell
        End Get
        Set(ByVal value As String)
            pcell = value
        End Set
    End Property


    Public Property telefono() As String
        Get
            Return ptel
        End Get
        Set(ByVal value As String)
            ptel = value
        End Set
    End Property

    Public Property denominazione() As String
        Get
            Return pds
        End Get
        Set(ByVal value As String)
            pds = value
        End Set
    End Property


    Public Property id() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
