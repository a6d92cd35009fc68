' Holds one azienda record's settings in memory: registry and address data, fattura elettronica
' details, SIAN credentials and paths, numeric rates and feature flags. Every public property is a
' direct get/set over a single private field, except lavora_lotti_recipiente, which wraps the
' public field PLAVLTRE. No property validates, converts or raises change events, so a caller
' reads back exactly what it assigned. Fields start at the .NET defaults: Nothing for strings, 0
' for numbers and False for booleans.
Imports System.Data.OleDb
Public Class model_azienda

    ''' <summary>
    ''' pid backs id_azienda and stays 0 until assigned.
    ''' </summary>
    Private pid As Integer
    ''' <summary>
    ''' This single declaration creates nine String fields, which back denominazione, indirizzo,
    ''' cap, citta, prov, partita_iva, codice_fiscale, telefono and fax.
    ''' </summary>
    Private pden, pind, pcap, pcit, pprov, ppiva, pcodfisc, ptel, pfax As String
    Private pemail, psito As String
    Private pcell As String
    ''' <summary>
    ''' pint1 is a String and backs sottointestazione.
    ''' </summary>
    Private pint1 As String
    Private prea As String
    ''' <summary>
    ''' ppt backs nome_immagine and ppathimage backs path_immagine; the two are stored separately
    ''' and this class never joins them into one path.
    ''' </summary>
    Private ppt As String
    Private ppathimage As String
    ''' <summary>
    ''' pcm, pcf and pfrt back commerciante, confezionatore and frantoiano; they are independent, so
    ''' any combination, including all True, can be stored.
    ''' </summary>
    Private pcm As Boolean
    Private pcf As Boolean
    Private pfrt As Boolean
    ''' <summary>
    ''' pdec backs decimali and pdecqta backs decimali_qta; they are two separate Integers, and
    ''' setting one leaves the other unchanged.
    ''' </summary>
    Private pdec As Integer
    Private puspziv As Boolean
    Private ppsped As Double
    ''' <summary>
    ''' ppathsian, pussian and ppasssian back pathsian, usersian and passwordsian, and hold exactly
    ''' the strings assigned.
    ''' </summary>
    Private ppathsian As String
    Private pussian As String
    Private ppasssian As String
    Private pdecqta As Integer
    Private pformcod As String
    Private pctint As Boolean
    Private pbndo As String
    ''' <summary>
    ''' pnmfe is an Integer and backs numerazione_fattura_elettronica.
    ''' </summary>
    Private pnmfe As Integer
    Private prgfs As String
    ''' <summary>
    ''' These four Strings back the fattura elettronica partita IVA, codice fiscale, PEC and user,
    ''' and are kept apart from the main partita_iva and codice_fiscale fields.
    ''' </summary>
    Private pivafe, pcffe, ppecfe, puserfe As String
    Private ppswfe As String
    ''' <summary>
    ''' pntf backs notifica_spedizione; plt on the next line backs lettera_documenti.
    ''' </summary>
    Private pntf As String
    Private plt As String
    ''' <summary>
    ''' These seven Strings back the fattura elettronica denominazione, indirizzo, cap, citta and
    ''' provincia, plus tipo_ritenuta and causale_pagamento_ritenuta.
    ''' </summary>
    Private pdnfe, pindfe, pcapfe, pcitfe, pprvfe, ptprit, ppagrt As String
    Private pptord As String
    Private pusasolologo As Boolean
    Private pprovd As String
    Private pdsctgc As Boolean
    ''' <summary>
    ''' utlcedi has no p prefix but is private like the rest, and backs utile_cedi.
    ''' </summary>
    Private utlcedi As Double
    Private pmiocod As String
    ''' <summary>
    ''' contsian backs the contatore_sian flag and ncontsian backs numero_contatore_sian; this class
    ''' does not keep the flag and the number consistent with each other.
    ''' </summary>
    Private contsian As Boolean
    ''' <summary>
    ''' pdscmr shares this declaration with ncontsian but backs the unrelated descrizione_cmr.
    ''' </summary>
    Private ncontsian, pdscmr As String
    Private plgpart As String
    Private pcodattv As String
    Private pvisbarcodelotti As Boolean
    Private pcciaa As String
    Private pidintra As Integer
    Private pattvorar As Boolean
    Private ppathesp As String
    ''' <summary>
    ''' lft backs lettera_numero_fattura_elettronica and is separate from plt, which backs
    ''' lettera_documenti.
    ''' </summary>
    Private lft As String
    Private pannatalav As String
    ''' <summary>
    ''' The three Doubles back resaolio, resasansa and resaacqua; each is stored on its own and the
    ''' class never relates them to each other.
    ''' </summary>
    Private presaolio, presasansa, presaacqua As Double
    Private ppathart As String
    Private ppzmol As Double
    ''' <summary>
    ''' PLAVLTRE is the only public field here, so callers can change it directly or through
    ''' lavora_lotti_recipiente; both routes read and write the same value.
    ''' </summary>
    Public PLAVLTRE As Boolean
    ''' <summary>
    ''' prapleg backs legalerappresentante.
    ''' </summary>
    Private prapleg As String

    Public Property legalerappresentante() As String
        Get
            Return prapleg
        End Get
        Set(ByVal value As String)
            prapleg = value
        End Set
    End Property

    ''' <summary>
    ''' Wraps the public field PLAVLTRE rather than a private one.
    ''' </summary>
    Public Property lavora_lotti_recipiente As Boolean
        Get
            Return PLAVLTRE
        End Get
        Set(ByVal value As Boolean)
            PLAVLTRE = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by ppzmol and stored as a Double with no rounding.
    ''' </summary>
    Public Property costomolitura As Double
        Get
            Return ppzmol
        End Get
        Set(ByVal value As Double)
            ppzmol = value
        End Set
    End Property
    ''' <summary>
    ''' The path is stored as given; nothing here checks that it exists.
    ''' </summary>
    Public Property patharticoli As String
        Get
            Return ppathart
        End Get
        Set(ByVal value As String)
            ppathart = value
        End Set
    End Property


    Public Property resaacqua() As Double
        Get
            Return presaacqua
        End Get
        Set(ByVal value As Double)
            presaacqua = value
        End Set
    End Property
    Public Property resasansa() As Double
        Get
            Return presasansa
        End Get
        Set(ByVal value As Double)
            presasansa = value
        End Set
    End Property
    Public Property resaolio() As Double
        Get
            Return presaolio
        End Get
        Set(ByVal value As Double)
            presaolio = value
        End Set
    End Property
    ''' <summary>
    ''' A String, so no date parsing or format check happens when it is set.
    ''' </summary>
    Public Property annata_lavorazione() As String
        Get
            Return pannatalav
        End Get
        Set(ByVal value As String)
            pannatalav = value
        End Set
    End Property
    Public Property lettera_numero_fattura_elettronica() As String
        Get
            Return lft
        End Get
        Set(ByVal value As String)
            lft = value
        End Set
    End Property
    Public Property path_esporta_sian() As String
        Get
            Return ppathesp
        End Get
        Set(ByVal value As String)
            ppathesp = value
        End Set
    End Property
    Public Property attiva_orario() As Boolean
        Get
            Return pattvorar
        End Get
        Set(ByVal value As Boolean)
            pattvorar = value
        End Set
    End Property
    ''' <summary>
    ''' An Integer that defaults to 0 until it is assigned.
    ''' </summary>
    Public Property idintrasta() As Integer
        Get
            Return pidintra
        End Get
        Set(ByVal value As Integer)
            pidintra = value
        End Set
    End Property
    Public Property CCIAA() As String
        Get
            Return pcciaa
        End Get
        Set(ByVal value As String)
            pcciaa = value
        End Set
    End Property
    Public Property visualizza_barcode_lotti() As Boolean
        Get
            Return pvisbarcodelotti
        End Get
        Set(ByVal value As Boolean)
            pvisbarcodelotti = value
        End Set
    End Property
    ''' <summary>
    ''' Stored verbatim from whatever the caller assigns.
    ''' </summary>
    Public Property codice_attivazione() As String
        Get
            Return pcodattv
        End Get
        Set(ByVal value As String)
            pcodattv = value
        End Set
    End Property
    Public Property luogo_di_partenza() As String
        Get
            Return plgpart
        End Get
        Set(ByVal value As String)
            plgpart = value
        End Set
    End Property
    Public Property descrizione_cmr() As String
        Get
            Return pdscmr
        End Get
        Set(ByVal value As String)
            pdscmr = value
        End Set
    End Property
    Public Property numero_contatore_sian() As String
        Get
            Return ncontsian
        End Get
        Set(ByVal value As String)
            ncontsian = value
        End Set
    End Property
    Public Property contatore_sian() As Boolean
        Get
            Return contsian
        End Get
        Set(ByVal value As Boolean)
            contsian = value
        End Set
    End Property
    Public Property mio_codice_univoco() As String
        Get
            Return pmiocod
        End Get
        Set(ByVal value As String)
            pmiocod = value
        End Set
    End Property
    Public Property utile_cedi() As Double
        Get
            Return utlcedi
        End Get
        Set(ByVal value As Double)
            utlcedi = value
        End Set
    End Property
    Public Property disattiva_controllo_giacenze() As Boolean
        Get
            Return pdsctgc
        End Get
        Set(ByVal value As Boolean)
            pdsctgc = value
        End Set
    End Property
    Public Property provider_ordine() As String
        Get
            Return pprovd
        End Get
        Set(ByVal value As String)
            pprovd = value
        End Set
    End Property
    Public Property usa_solo_logo() As Boolean
        Get
            Return pusasolologo
        End Get
        Set(ByVal value As Boolean)
            pusasolologo = value
        End Set
    End Property
    Public Property path_ordini() As String
        Get
            Return pptord
        End Get
        Set(ByVal value As String)
            pptord = value
        End Set
    End Property
    Public Property causale_pagamento_ritenuta() As String
        Get
            Return ppagrt
        End Get
        Set(ByVal value As String)
            ppagrt = value
        End Set
    End Property
    Public Property tipo_ritenuta() As String
        Get
            Return ptprit
        End Get
        Set(ByVal value As String)
            ptprit = value
        End Set
    End Property
    Public Property prov_fattura_elettronica() As String
        Get
            Return pprvfe
        End Get
        Set(ByVal value As String)
            pprvfe = value
        End Set
    End Property
    Public Property cit_fattura_elettronica() As String
        Get
            Return pcitfe
        End Get
        Set(ByVal value As String)
            pcitfe = value
        End Set
    End Property
    Public Property cap_fattura_elettronica() As String
        Get
            Return pcapfe
        End Get
        Set(ByVal value As String)
            pcapfe = value
        End Set
    End Property
    Public Property ind_fattura_elettronica() As String
        Get
            Return pindfe
        End Get
        Set(ByVal value As String)
            pindfe = value
        End Set
    End Property
    Public Property den_fattura_elettronica() As String
        Get
            Return pdnfe
        End Get
        Set(ByVal value As String)
            pdnfe = value
        End Set
    End Property
   
    Public Property lettera_documenti() As String
        Get
            Return plt
        End Get
        Set(ByVal value As String)
            plt = value
        End Set
    End Property
    Public Property notifica_spedizione() As String
        Get
            Return pntf
        End Get
        Set(ByVal value As String)
            pntf = value
        End Set
    End Property
    ''' <summary>
    ''' Returns exactly the string assigned, with no transformation.
    ''' </summary>
    Public Property password_fattura_elettronica() As String
        Get
            Return ppswfe
        End Get
        Set(ByVal value As String)
            ppswfe = value
        End Set
    End Property
    Public Property user_fattura_elettronica() As String
        Get
            Return puserfe
        End Get
        Set(ByVal value As String)
            puserfe = value
        End Set
    End Property
    ''' <summary>
    ''' Callers must use this exact spelling, which differs from the other _fattura_elettronica
    ''' property names.
    ''' </summary>
    Public Property pec_fattura_eletronica() As String
        Get
            Return ppecfe
        End Get
        Set(ByVal value As String)
            ppecfe = value
        End Set
    End Property
    Public Property codice_fiscale_fattura_elettronica() As String
        Get
            Return pcffe
        End Get
        Set(ByVal value As String)
            pcffe = value
        End Set
    End Property
    Public Property partita_iva_fattura_elettronica() As String
        Get
            Return pivafe
        End Get
        Set(ByVal value As String)
            pivafe = value
        End Set
    End Property
    Public Property regime_fiscale() As String
        Get
            Return prgfs
        End Get
        Set(ByVal value As String)
            prgfs = value
        End Set
    End Property
    Public Property numerazione_fattura_elettronica() As Integer
        Get
            Return pnmfe
        End Get
        Set(ByVal value As Integer)
            pnmfe = value
        End Set
    End Property
    ''' <summary>
    ''' Backed by pbndo and stored as a plain String.
    ''' </summary>
    Public Property bndo() As String
        Get
            Return pbndo
        End Get
        Set(ByVal value As String)
            pbndo = value
        End Set
    End Property
    ''' <summary>
    ''' Backed by pctint.
    ''' </summary>
    Public Property carta_intestasta() As Boolean
        Get
            Return pctint
        End Get
        Set(ByVal value As Boolean)
            pctint = value
        End Set
    End Property
    Public Property formato_codice() As String
        Get
            Return pformcod
        End Get
        Set(ByVal value As String)
            pformcod = value
        End Set
    End Property
    Public Property decimali_qta() As Integer
        Get
            Return pdecqta
        End Get
        Set(ByVal value As Integer)
            pdecqta = value
        End Set
    End Property
   
    ''' <summary>
    ''' The SIAN password, user and path properties below are independent strings with no
    ''' cross-checks.
    ''' </summary>
    Public Property passwordsian() As String
        Get
            Return ppasssian
        End Get
        Set(ByVal value As String)
            ppasssian = value
        End Set
    End Property
    Public Property usersian() As String
        Get
            Return pussian
        End Get
        Set(ByVal value As String)
            pussian = value
        End Set
    End Property
    Public Property pathsian() As String
        Get
            Return ppathsian
        End Get
        Set(ByVal value As String)
            ppathsian = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by ppsped as a Double, so fractional values are kept.
    ''' </summary>
    Public Property peso_pedane() As Double
        Get
            Return ppsped
        End Get
        Set(ByVal value As Double)
            ppsped = value
        End Set
    End Property
    ''' <summary>
    ''' Backed by puspziv and False until set.
    ''' </summary>
    Public Property usa_prezzo_ivato() As Boolean
        Get
            Return puspziv
        End Get
        Set(ByVal value As Boolean)
            puspziv = value
        End Set
    End Property
    Public Property decimali() As Integer
        Get
            Return pdec
        End Get
        Set(ByVal value As Integer)
            pdec = value
        End Set
    End Property
    Public Property frantoiano() As Boolean
        Get
            Return pfrt
        End Get
        Set(ByVal value As Boolean)
            pfrt = value
        End Set
    End Property
    Public Property confezionatore() As Boolean
        Get
            Return pcf
        End Get
        Set(ByVal value As Boolean)
            pcf = value
        End Set
    End Property
    Public Property commerciante() As Boolean
        Get
            Return pcm
        End Get
        Set(ByVal value As Boolean)
            pcm = value
        End Set
    End Property
    Public Property path_immagine() As String
        Get
            Return ppathimage
        End Get
        Set(ByVal value As String)
            ppathimage = value
        End Set
    End Property
    ''' <summary>
    ''' Backed by ppt, not by ppathimage.
    ''' </summary>
    Public Property nome_immagine() As String
        Get
            Return ppt
        End Get
        Set(ByVal value As String)
            ppt = value
        End Set
    End Property
    Public Property rea() As String
        Get
            Return prea
        End Get
        Set(ByVal value As String)
            prea = value
        End Set
    End Property
    ''' <summary>
    ''' Backed by pint1.
    ''' </summary>
    Public Property sottointestazione() As String
        Get
            Return pint1
        End Get
        Set(ByVal value As String)
            pint1 = value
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
    Public Property sito_web() As String
        Get
            Return psito
        End Get
        Set(ByVal value As String)
            psito = value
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
    Public Property codice_fiscale() As String
        Get
            Return pcodfisc
        End Get
        Set(ByVal value As String)
            pcodfisc = value
        End Set
    End Property
    Public Property partita_iva() As String
        Get
            Return ppiva
        End Get
        Set(ByVal value As String)
            ppiva = value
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
    ''' Backed by pid.
    ''' </summary>
    Public Property id_azienda() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
