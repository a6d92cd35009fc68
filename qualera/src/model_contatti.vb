' Holds one contatto entry: an integer id_contatto, an integer fk_anagrafica, referente, contact
' strings, annotazioni, a seleziona flag and denominazionesoggetto. Each member is a plain get/set
' over a private field.
Imports System.Data.OleDb
Public Class model_contatti

    Private pid As Integer
    Private pfkanag As Integer
    ''' <summary>
    ''' This one declaration creates five Strings, which back referente, telefono, fax, cellulare
    ''' and email.
    ''' </summary>
    Private pref, ptel, pfax, pcell, pemail As String
    Private pnt As String
    ''' <summary>
    ''' psel backs seleziona and is False until set.
    ''' </summary>
    Private psel As Boolean
    ''' <summary>
    ''' pdssg backs denominazionesoggetto; it is stored next to fk_anagrafica, but this class does
    ''' not keep the two consistent.
    ''' </summary>
    Private pdssg As String

    Public Property denominazionesoggetto() As String
        Get
            Return pdssg
        End Get
        Set(ByVal value As String)
            pdssg = value
        End Set
    End Property
    Public Property seleziona() As Boolean
        Get
            Return psel
        End Get
        Set(ByVal value As Boolean)
            psel = value
        End Set
    End Property
    Public Property annotazioni() As String
        Get
            Return pnt
        End Get
        Set(ByVal value As String)
            pnt = value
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
    Public Property cellulare() As String
        Get
            Return pcell
        End Get
        Set(ByVal value As String)
            pcell = value
        End Set
    End Property
    Public Property fax() As String
        Get
            Return pfax
        End Get
        Set(ByVal value As String)
            pfax = value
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
    Public Property referente() As String
        Get
            Return pref
        End Get
        Set(ByVal value As String)
            pref = value
        End Set
    End Property
    ''' <summary>
    ''' An Integer that stays 0 until it is assigned.
    ''' </summary>
    Public Property fk_anagrafica() As Integer
        Get
            Return pfkanag
        End Get
        Set(ByVal value As Integer)
            pfkanag = value
        End Set
    End Property
    Public Property id_contatto() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
