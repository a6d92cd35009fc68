''' <summary>
''' Holds the values of one header record as plain properties over private fields, with no logic of
''' its own. Several properties read fields whose names differ from theirs: evaso uses pft, anno
''' uses panna, fkfondo uses pfkfd1 and fkarticolo uses pfkprd. Tracing a value therefore means
''' following the getter rather than matching the field name. saldo, media, qtatotale, valore and
''' stima are stored as given and never computed from one another. The two attiva_ricerca flags are
''' only stored; nothing in this class reads them. Unset numbers read as 0, strings as Nothing and
''' flags as False.
''' </summary>
Public Class tabella_testata_fondi


    Private pid As Integer
    Private pnmfd As String
    ''' <summary>
    ''' pdtacq is a Date, so it has no empty state of its own: an unset value reads as the Date
    ''' default rather than Nothing.
    ''' </summary>
    Private pdtacq As Date
    Private pfksogg As Integer
    Private pdnsogg As String
    Private pfkprd As Integer
    Private pdspr As String
    Private pstima, pvalore As Double
    ''' <summary>
    ''' pdtft is Object, so the document date can stay Nothing or hold a database null, unlike
    ''' pdtacq.
    ''' </summary>
    Private pdtft As Object
    Private pnmft As String
    Private pfktppag As Integer
    Private pdntppag As String
    Private pfkbanca As Integer
    ''' <summary>
    ''' All three are String in this declaration form.
    ''' </summary>
    Private pdnbanc, plt, ppart As String
    Private pqtatot, pmedia As Double
    Private ppag, pft As Boolean
    ''' <summary>
    ''' All four are Integer; panna backs anno and pfkfd1 backs fkfondo, while pidid has no
    ''' property.
    ''' </summary>
    Private pfklt, pidid, panna, pfkfd1 As Integer
    Private pannt As String
    ''' <summary>
    ''' Both are Boolean flags that only record a choice.
    ''' </summary>
    Private pattricev, pattricpg As Boolean
    Private pcont, pdscult As String
    Private pfkmag, pfkcult As Integer
    Private psaldo As Double

    ''' <summary>
    ''' Stored as given; it is not derived from valore, stima or any payment field.
    ''' </summary>
    Public Property saldo() As Double
        Get
            Return psaldo
        End Get
        Set(ByVal value As Double)
            psaldo = value
        End Set
    End Property
    Public Property descrizione_cultivar() As String
        Get
            Return pdscult
        End Get
        Set(ByVal value As String)
            pdscult = value
        End Set
    End Property
    Public Property fk_cultivar() As Integer
        Get
            Return pfkcult
        End Get
        Set(ByVal value As Integer)
            pfkcult = value
        End Set
    End Property
    Public Property fk_magazzino() As Integer
        Get
            Return pfkmag
        End Get
        Set(ByVal value As Integer)
            pfkmag = value
        End Set
    End Property
    ''' <summary>
    ''' Kept as text, so any formatting such as padding stays exactly as set.
    ''' </summary>
    Public Property contatore() As String
        Get
            Return pcont
        End Get
        Set(ByVal value As String)
            pcont = value
        End Set
    End Property
    ''' <summary>
    ''' Stored only; this class never reads it.
    ''' </summary>
    Public Property attiva_ricerca_pagato() As Boolean
        Get
            Return pattricpg
        End Get
        Set(ByVal value As Boolean)
            pattricpg = value
        End Set
    End Property
    Public Property attiva_ricerca_evaso() As Boolean
        Get
            Return pattricev
        End Get
        Set(ByVal value As Boolean)
            pattricev = value
        End Set
    End Property
    Public Property annotazioni() As String
        Get
            Return pannt
        End Get
        Set(ByVal value As String)
            pannt = value
        End Set
    End Property
    Public Property fkfondo() As Integer
        Get
            Return pfkfd1
        End Get
        Set(ByVal value As Integer)
            pfkfd1 = value
        End Set
    End Property
    Public Property anno() As Integer
        Get
            Return panna
        End Get
        Set(ByVal value As Integer)
            panna = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes pft, which is the field named for invoicing, not a field named for evaso.
    ''' </summary>
    Public Property evaso() As Boolean
        Get
            Return pft
        End Get
        Set(ByVal value As Boolean)
            pft = value
        End Set
    End Property
    Public Property pagato() As Boolean
        Get
            Return ppag
        End Get
        Set(ByVal value As Boolean)
            ppag = value
        End Set
    End Property
    ''' <summary>
    ''' Stored as given; it is not computed from qtatotale or valore.
    ''' </summary>
    Public Property media() As Double
        Get
            Return pmedia
        End Get
        Set(ByVal value As Double)
            pmedia = value
        End Set
    End Property
    Public Property qtatotale() As Double
        Get
            Return pqtatot
        End Get
        Set(ByVal value As Double)
            pqtatot = value
        End Set
    End Property
    Public Property particella() As String
        Get
            Return ppart
        End Get
        Set(ByVal value As String)
            ppart = value
        End Set
    End Property
    Public Property lotto() As String
        Get
            Return plt
        End Get
        Set(ByVal value As String)
            plt = value
        End Set
    End Property
    Public Property fklotto() As Integer
        Get
            Return pfklt
        End Get
        Set(ByVal value As Integer)
            pfklt = value
        End Set
    End Property
    Public Property denominazione_banca() As String
        Get
            Return pdnbanc
        End Get
        Set(ByVal value As String)
            pdnbanc = value
        End Set
    End Property
    Public Property fkbanca() As Integer
        Get
            Return pfkbanca
        End Get
        Set(ByVal value As Integer)
            pfkbanca = value
        End Set
    End Property
    Public Property denominazione_tipopagamento() As String
        Get
            Return pdntppag
        End Get
        Set(ByVal value As String)
            pdntppag = value
        End Set
    End Property
    Public Property fktipopagamento() As Integer
        Get
            Return pfktppag
        End Get
        Set(ByVal value As Integer)
            pfktppag = value
        End Set
    End Property
    Public Property numero_documento() As String
        Get
            Return pnmft
        End Get
        Set(ByVal value As String)
            pnmft = value
        End Set
    End Property
    ''' <summary>
    ''' Declared without a type, so it is Object and passes any value through to pdtft unchanged.
    ''' </summary>
    Public Property data_documento()
        Get
            Return pdtft
        End Get
        Set(ByVal value)
            pdtft = value
        End Set
    End Property
    Public Property valore() As Double
        Get
            Return pvalore
        End Get
        Set(ByVal value As Double)
            pvalore = value
        End Set
    End Property
    Public Property stima() As Double
        Get
            Return pstima
        End Get
        Set(ByVal value As Double)
            pstima = value
        End Set
    End Property
    Public Property descrizione_articolo() As String
        Get
            Return pdspr
        End Get
        Set(ByVal value As String)
            pdspr = value
        End Set
    End Property
    Public Property fkarticolo() As Integer
        Get
            Return pfkprd
        End Get
        Set(ByVal value As Integer)
            pfkprd = value
        End Set
    End Property
    Public Property denominazione_soggetto() As String
        Get
            Return pdnsogg
        End Get
        Set(ByVal value As String)
            pdnsogg = value
        End Set
    End Property
    Public Property fksoggetto() As Integer
        Get
            Return pfksogg
        End Get
        Set(ByVal value As Integer)
            pfksogg = value
        End Set
    End Property
    ''' <summary>
    ''' Untyped, yet backed by a Date field, so the setter converts the value to Date. A value that
    ''' cannot convert, such as DBNull, throws InvalidCastException here rather than being stored.
    ''' </summary>
    Public Property data_acquisto()
        Get
            Return pdtacq
        End Get
        Set(ByVal value)
            pdtacq = value
        End Set
    End Property
    Public Property nome_fondo() As String
        Get
            Return pnmfd
        End Get
        Set(ByVal value As String)
            pnmfd = value
        End Set
    End Property
    ''' <summary>
    ''' Record key kept in pid; it is independent of fkfondo, which holds a separate Integer.
    ''' </summary>
    Public Property idfondo() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
