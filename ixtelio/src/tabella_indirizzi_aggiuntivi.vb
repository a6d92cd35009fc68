' Holds the values of one additional address: contact fields, an address-type key with its
' description, a country description and a default flag. Every property simply reads or writes its
' own private field without checks; fk_anagrafica is the only one that converts between types.
Imports System.Data.OleDb
Public Class tabella_indirizzi_aggiuntivi
    Private pid As Integer
    Private pidanag As String
    ''' <summary>
    ''' In a Visual Basic declaration each name without its own As clause takes the type of the next
    ''' As, so pden through pemail are String, and so are pcell, pref and pann.
    ''' </summary>
    Private pden, pind, pcap, pcit, pprov, ptel, pfax, pemail As String, pcell, pref, pann As String, pidnaz As Integer, pdsnaz As String
    ''' <summary>
    ''' Protected, unlike the other fields, so a derived class can read or set the address-type key
    ''' directly without going through the property.
    ''' </summary>
    Protected pidtipoind As Integer
    Private pdstpind As String
    ''' <summary>
    ''' Defaults to False until predefinisci_indirizzo is set.
    ''' </summary>
    Private ppredind As Boolean
    Public Property predefinisci_indirizzo() As Boolean
        Get
            Return ppredind
        End Get
        Set(ByVal value As Boolean)
            ppredind = value
        End Set
    End Property
    ''' <summary>
    ''' Held separately from fk_idtipoindirizzo; nothing in this class keeps the description in step
    ''' with the key.
    ''' </summary>
    Public Property descrizione_tipoindirizzo() As String
        Get
            Return pdstpind
        End Get
        Set(ByVal value As String)
            pdstpind = value
        End Set
    End Property
    Public Property fk_idtipoindirizzo() As Integer
        Get
            Return pidtipoind
        End Get
        Set(ByVal value As Integer)
            pidtipoind = value
        End Set
    End Property

    ''' <summary>
    ''' Stored on its own, with no check against any country key, so it holds whatever text the
    ''' caller sets.
    ''' </summary>
    Public Property descrizione_nazione() As String
        Get
            Return pdsnaz
        End Get
        Set(ByVal value As String)
            pdsnaz = value
        End Set
    End Property


    Public Property annotazione() As String
        Get
            Return pann
        End Get
        Set(ByVal value As String)
            pann = value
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
    Public Property cellulare() As String
        Get
            Return pcell
        End Get
        Set(ByVal value As String)
            pcell = value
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
    Public Property prov() As String
        Get
            Return pprov
        End Get
        Set(ByVal value As String)
            pprov = value
        End Set
    End Property
    Public Property citta() As String
        Get
            Return pcit
        End Get
        Set(ByVal value As String)
            pcit = value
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
    Public Property indirizzo() As String
        Get
            Return pind
        End Get
        Set(ByVal value As String)
            pind = value
        End Set
    End Property
    Public Property denominazione() As String
        Get
            Return pden
        End Get
        Set(ByVal value As String)
            pden = value
        End Set
    End Property
    ''' <summary>
    ''' The backing field is a String while the property is Integer, so each get and set converts
    ''' implicitly; before any set the field is Nothing, which converts to 0.
    ''' </summary>
    Public Property fk_anagrafica() As Integer
        Get
            Return pidanag
        End Get
        Set(ByVal value As Integer)
            pidanag = value
        End Set
    End Property
    Public Property id_indirizzo_aggiuntivo() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
