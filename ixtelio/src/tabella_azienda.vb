' Holds one company's configuration as a plain data object. Each setting is a private backing
' field exposed by a read/write property whose getter returns the field and whose setter stores
' the value unchanged. No property validates, converts or raises events, and no member reads or
' writes a database or file. Values and ranges therefore depend entirely on whatever assigns them.
' The one break from the private-field pattern is PLAVLTRE, a public field that
' lavora_lotti_recipiente also wraps.
Imports System.Data.OleDb

Public Class tabella_azienda
    ''' <summary>
    ''' Field names follow no single pattern and often differ from their property names. The field
    ''' returned in each Get is the reliable way to see which property it backs; pid, for instance,
    ''' backs id_azienda at the end of the class.
    ''' </summary>
    Private pid As Integer
    Private pden As String
    Private pind As String
    Private pcap As String
    Private pcit As String
    Private pprov As String
    Private ppiva As String
    Private pcodfisc As String
    Private ptel As String
    Private pfax As String
    Private pemail As String
    Private psito As String
    Private pcell As String
    Private pint1 As String
    Private prea As String
    Private ppt As String
    Private ppathimage As String
    ''' <summary>
    ''' Boolean fields start as False until set, so commerciante, confezionatore, frantoiano and
    ''' every other flag here is off on a new instance.
    ''' </summary>
    Private pcm As Boolean
    Private pcf As Boolean
    Private pfrt As Boolean
    ''' <summary>
    ''' pdec and pdecqta are plain Integers with no range check, so a negative or very large count
    ''' is stored exactly as given.
    ''' </summary>
    Private pdec As Integer
    Private puspziv As Boolean
    Private ppsped As Double
    ''' <summary>
    ''' ppathsian, pussian and ppasssian back pathsian, usersian and passwordsian. Like every String
    ''' field here, they are Nothing until assigned, not an empty string.
    ''' </summary>
    Private ppathsian As String
    Private pussian As String
    Private ppasssian As String
    Private pdecqta As Integer ' nuovo 7/12/2016
    Private pformcod As String 'nuovo 7/12/2016
    Private pctint As Boolean 'nuovo
    Private pbndo As String 'nuovo
    Private pnmfe As Integer 'nuovo
    Private prgfs As String 'nuovo
    Private pivafe As String 'nuovo
    Private pcffe As String 'nuovo
    Private ppecfe As String 'nuovo
    Private puserfe As String 'nuovo
    Private ppswfe As String 'nuovo
    Private pntf As String 'nuovo
    Private plt As String 'nuovo
    Private pdnfe As String 'nuovo
    Private pindfe As String 'nuovo
    Private pcapfe As String 'nuovo
    Private pcitfe As String 'nuovo
    Private pprvfe As String 'nuovo
    Private ptprit As String 'nuovo
    Private ppagrt As String 'nuovo
    Private pptord As String 'nuovo
    Private pusasolologo As Boolean 'nuovo
    Private pprovd As String
    Private pdsctgc As Boolean
    ''' <summary>
    ''' utlcedi, contsian and ncontsian drop the p prefix used by most fields. They back utile_cedi,
    ''' contatore_sian and numero_contatore_sian.
    ''' </summary>
    Private utlcedi As Double
    Private pmiocod As String
    Private contsian As Boolean
    Private ncontsian As String
    Private pdscmr As String 'nuovo
    Private plgpart As String ' nuovo
    Private pcodattv As String 'nuovo
    Private pvisbarcodelotti As Boolean 'nuovo
    Private pcciaa As String
    Private pidintra As Integer
    Private pattvorar As Boolean
    Private ppathesp As String
    ''' <summary>
    ''' lft backs lettera_numero_fattura_elettronica, while plt backs lettera_documenti; the two
    ''' hold independent values.
    ''' </summary>
    Private lft As String
    Private pannatalav As String
    Private presaolio As Double
    Private presasansa As Double
    Private presaacqua As Double
    Private ppathart As String
    Private ppzmol As Double
    ''' <summary>
    ''' Being Public, PLAVLTRE can be written directly, bypassing lavora_lotti_recipiente. Both
    ''' routes read and write the same storage, so a change through either is seen by the other.
    ''' </summary>
    Public PLAVLTRE As Boolean
    Private prapleg As String
    ''' <summary>
    ''' legalerappresentante stores into prapleg, which is declared just above it rather than with
    ''' the other fields at the top.
    ''' </summary>
    Public Property legalerappresentante As String
        Get
            Return prapleg
        End Get
        Set(value As String)
            prapleg = value
        End Set
    End Property
    Public Property lavora_lotti_recipiente As Boolean
        Get
            Return PLAVLTRE
        End Get
        Set(value As Boolean)
            PLAVLTRE = value
        End Set
    End Property
    ''' <summary>
    ''' costomolitura is a Double stored without rounding, so any rounding for display or totals is
    ''' left to the code that reads it.
    ''' </summary>
    Public Property costomolitura As Double
        Get
            Return ppzmol
        End Get
        Set(value As Double)
            ppzmol = value
        End Set
    End Property
    Public Property patharticoli As String
        Get
            Return ppathart
        End Get
        Set(value As String)
            ppathart = value
        End Set
    End Property
    ''' <summary>
    ''' resaacqua, resasansa and resaolio are independent Doubles. No member relates them to one
    ''' another or checks their sign.
    ''' </summary>
    Public Property resaacqua As Double
        Get
            Return presaacqua
        End Get
        Set(value As Double)
            presaacqua = value
        End Set
    End Property
    Public Property resasansa As Double
        Get
            Return presasansa
        End Get
        Set(value As Double)
            presasansa = value
        End Set
    End Property
    Public Property resaolio As Double
        Get
            Return presaolio
        End Get
        Set(value As Double)
            presaolio = value
        End Set
    End Property
    ''' <summary>
    ''' annata_lavorazione is free text, so no particular format is enforced by this class.
    ''' </summary>
    Public Property annata_lavorazione As String
        Get
            Return pannatalav
        End Get
        Set(value As String)
            pannatalav = value
        End Set
    End Property
    Public Property lettera_numero_fattura_elettronica As String
        Get
            Return lft
        End Get
        Set(value As String)
            lft = value
        End Set
    End Property
    Public Property path_esporta_sian As String
        Get
            Return ppathesp
        End Get
        Set(value As String)
            ppathesp = value
        End Set
    End Property
    Public Property attiva_orario As Boolean
        Get
            Return pattvorar
        End Get
        Set(value As Boolean)
            pattvorar = value
        End Set
    End Property
    ''' <summary>
    ''' idintrasta is 0 on a new instance, the same as every unset Integer here.
    ''' </summary>
    Public Property idintrasta As Integer
        Get
            Return pidintra
        End Get
        Set(value As Integer)
            pidintra = value
        End Set
    End Property
    Public Property CCIAA As String
        Get
            Return pcciaa
        End Get
        Set(value As String)
            pcciaa = value
        End Set
    End Property
    Public Property visualizza_barcode_lotti As Boolean
        Get
            Return pvisbarcodelotti
        End Get
        Set(value As Boolean)
            pvisbarcodelotti = value
        End Set
    End Property
    Public Property codice_attivazione As String
        Get
            Return pcodattv
        End Get
        Set(value As String)
            pcodattv = value
        End Set
    End Property
    Public Property luogo_di_partenza As String
        Get
            Return plgpart
        End Get
        Set(value As String)
            plgpart = value
        End Set
    End Property
    Public Property descrizione_cmr As String
        Get
            Return pdscmr
        End Get
        Set(value As String)
            pdscmr = value
        End Set
    End Property
    ''' <summary>
    ''' numero_contatore_sian is a String, while contatore_sian is a separate Boolean; setting one
    ''' never changes the other.
    ''' </summary>
    Public Property numero_contatore_sian As String
        Get
            Return ncontsian
        End Get
        Set(value As String)
            ncontsian = value
        End Set
    End Property
    Public Property contatore_sian As Boolean
        Get
            Return contsian
        End Get
        Set(value As Boolean)
            contsian = value
        End Set
    End Property
    Public Property mio_codice_univoco As String
        Get
            Return pmiocod
        End Get
        Set(value As String)
            pmiocod = value
        End Set
    End Property
    ''' <summary>
    ''' utile_cedi is a Double backed by utlcedi and starts at 0.0.
    ''' </summary>
    Public Property utile_cedi As Double
        Get
            Return utlcedi
        End Get
        Set(value As Double)
            utlcedi = value
        End Set
    End Property
    ''' <summary>
    ''' Starts as False like every Boolean here, and nothing in this class acts on it.
    ''' </summary>
    Public Property disattiva_controllo_giacenze As Boolean
        Get
            Return pdsctgc
        End Get
        Set(value As Boolean)
            pdsctgc = value
        End Set
    End Property
    Public Property provider_ordine As String
        Get
            Return pprovd
        End Get
        Set(value As String)
            pprovd = value
        End Set
    End Property
    Public Property usa_solo_logo As Boolean
        Get
            Return pusasolologo
        End Get
        Set(value As Boolean)
            pusasolologo = value
        End Set
    End Property
    Public Property path_ordini As String
        Get
            Return pptord
        End Get
        Set(value As String)
            pptord = value
        End Set
    End Property

    ''' <summary>
    ''' causale_pagamento_ritenuta and tipo_ritenuta are kept as strings and are not checked against
    ''' any list of allowed values.
    ''' </summary>
    Public Property causale_pagamento_ritenuta As String
        Get
            Return ppagrt
        End Get
        Set(value As String)
            ppagrt = value
        End Set
    End Property

    Public Property tipo_ritenuta As String
        Get
            Return ptprit
        End Get
        Set(value As String)
            ptprit = value
        End Set
    End Property

    ''' <summary>
    ''' The den, ind, cap, cit and prov *_fattura_elettronica properties are separate from
    ''' denominazione, indirizzo, cap, citta and prov further down. Filling one set leaves the other
    ''' Nothing.
    ''' </summary>
    Public Property prov_fattura_elettronica As String
        Get
            Return pprvfe
        End Get
        Set(value As String)
            pprvfe = value
        End Set
    End Property

    Public Property cit_fattura_elettronica As String
        Get
            Return pcitfe
        End Get
        Set(value As String)
            pcitfe = value
        End Set
    End Property

    Public Property cap_fattura_elettronica As String
        Get
            Return pcapfe
        End Get
        Set(value As String)
            pcapfe = value
        End Set
    End Property

    Public Property ind_fattura_elettronica As String
        Get
            Return pindfe
        End Get
        Set(value As String)
            pindfe = value
        End Set
    End Property

    Public Property den_fattura_elettronica As String
        Get
            Return pdnfe
        End Get
        Set(value As String)
            pdnfe = value
        End Set
    End Property

    ''' <summary>
    ''' plt, not lft, is the field behind lettera_documenti.
    ''' </summary>
    Public Property lettera_documenti As String
        Get
            Return plt
        End Get
        Set(value As String)
            plt = value
        End Set
    End Property
    ' nuovo 8/9/2016
    Public Property notifica_spedizione As String
        Get
            Return pntf
        End Get
        Set(value As String)
            pntf = value
        End Set
    End Property
    'nuovo 8/9/2016
    Public Property password_fattura_elettronica As String
        Get
            Return ppswfe
        End Get
        Set(value As String)
            ppswfe = value
        End Set
    End Property
    'NUOVO 8/9/2016
    Public Property user_fattura_elettronica As String
        Get
            ' user_fattura_elettronica and password_fattura_elettronica are separate from usersian
            ' and passwordsian, so each pair keeps its own values.
            Return puserfe
        End Get
        Set(value As String)
            puserfe = value
        End Set
    End Property
    'nuovo 8/9/2016
    Public Property pec_fattura_eletronica As String
        Get
            Return ppecfe
        End Get
        Set(value As String)
            ppecfe = value
        End Set
    End Property
    'nuovo 8/9/2016
    Public Property codice_fiscale_fattura_elettronica As String
        Get
            Return pcffe
        End Get
        Set(value As String)
            pcffe = value
        End Set
    End Property
    'nuovo 8/9/2016
    Public Property partita_iva_fattura_elettronica As String
        Get
            Return pivafe
        End Get
        Set(value As String)
            pivafe = value
        End Set
    End Property
    'nuovo 8/9/2016
    Public Property regime_fiscale As String
        Get
            Return prgfs
        End Get
        Set(value As String)
            prgfs = value
        End Set
    End Property
    'nuovo 8/9/2016
    Public Property numerazione_fattura_elettronica As Integer
        Get
            ' numerazione_fattura_elettronica is an Integer starting at 0. This class never
            ' increments it; only the setter changes it.
            Return pnmfe
        End Get
        Set(value As Integer)
            pnmfe = value
        End Set
    End Property
    ' nuovo 8/9/2016
    Public Property bndo As String
        Get
            ' bndo is a plain String over pbndo with no format check.
            Return pbndo
        End Get
        Set(value As String)
            pbndo = value
        End Set
    End Property
    'nuovo serve per dire ai report se usare o meno la carta int.
    Public Property carta_intestasta As Boolean
        Get
            Return pctint
        End Get
        Set(value As Boolean)
            pctint = value
        End Set
    End Property

    ''' <summary>
    ''' formato_codice is free text; this class applies no format to it.
    ''' </summary>
    Public Property formato_codice As String
        Get
            Return pformcod
        End Get
        Set(value As String)
            pformcod = value
        End Set
    End Property
    ''' <summary>
    ''' decimali_qta is independent of decimali, and each holds its own count.
    ''' </summary>
    Public Property decimali_qta As Integer
        Get
            Return pdecqta
        End Get
        Set(value As Integer)
            pdecqta = value
        End Set
    End Property


    Public Property passwordsian As String
        Get
            Return ppasssian
        End Get
        Set(value As String)
            ppasssian = value
        End Set
    End Property
    Public Property usersian As String
        Get
            Return pussian
        End Get
        Set(value As String)
            pussian = value
        End Set
    End Property
    Public Property pathsian As String
        Get
            Return ppathsian
        End Get
        Set(value As String)
            ppathsian = value
        End Set
    End Property

    ''' <summary>
    ''' peso_pedane is a Double that starts at 0.0 and accepts any value, negative included.
    ''' </summary>
    Public Property peso_pedane As Double
        Get
            Return ppsped
        End Get
        Set(value As Double)
            ppsped = value
        End Set
    End Property

    ''' <summary>
    ''' usa_prezzo_ivato starts as False until set.
    ''' </summary>
    Public Property usa_prezzo_ivato As Boolean
        Get
            Return puspziv
        End Get
        Set(value As Boolean)
            puspziv = value
        End Set
    End Property

    Public Property decimali As Integer
        Get
            Return pdec
        End Get
        Set(value As Integer)
            pdec = value
        End Set
    End Property
    ''' <summary>
    ''' frantoiano, confezionatore and commerciante are separate flags, so any combination, all
    ''' three True included, can be stored.
    ''' </summary>
    Public Property frantoiano As Boolean
        Get
            Return pfrt
        End Get
        Set(value As Boolean)
            pfrt = value
        End Set
    End Property
    Public Property confezionatore As Boolean
        Get
            Return pcf
        End Get
        Set(value As Boolean)
            pcf = value
        End Set
    End Property
    Public Property commerciante As Boolean
        Get
            Return pcm
        End Get
        Set(value As Boolean)
            pcm = value
        End Set
    End Property

    ''' <summary>
    ''' path_immagine and nome_immagine are kept apart. The class neither joins them into one path
    ''' nor checks that a file exists there.
    ''' </summary>
    Public Property path_immagine As String
        Get
            Return ppathimage
        End Get
        Set(value As String)
            ppathimage = value
        End Set
    End Property

    Public Property nome_immagine As String
        Get
            Return ppt
        End Get
        Set(value As String)
            ppt = value
        End Set
    End Property
    Public Property rea As String
        Get
            Return prea
        End Get
        Set(value As String)
            prea = value
        End Set
    End Property
    Public Property sottointestazione As String
        Get
            Return pint1
        End Get
        Set(value As String)
            pint1 = value
        End Set
    End Property
    Public Property cellulare As String
        Get
            Return pcell
        End Get
        Set(value As String)
            pcell = value
        End Set
    End Property
    Public Property sito_web As String
        Get
            Return psito
        End Get
        Set(value As String)
            psito = value
        End Set
    End Property

    ''' <summary>
    ''' email, sito_web, fax and telefono are stored as plain strings with no format validation.
    ''' </summary>
    Public Property email As String
        Get
            Return pemail
        End Get
        Set(value As String)
            pemail = value
        End Set
    End Property

    Public Property fax As String
        Get
            Return pfax
        End Get
        Set(value As String)
            pfax = value
        End Set
    End Property

    Public Property telefono As String
        Get
            Return ptel
        End Get
        Set(value As String)
            ptel = value
        End Set
    End Property
    Public Property codice_fiscale As String
        Get
            Return pcodfisc
        End Get
        Set(value As String)
            pcodfisc = value
        End Set
    End Property
    Public Property partita_iva As String
        Get
            Return ppiva
        End Get
        Set(value As String)
            ppiva = value
        End Set
    End Property
    Public Property prov As String
        Get
            Return pprov
        End Get
        Set(value As String)
            pprov = value
        End Set
    End Property
    Public Property citta As String
        Get
            Return pcit
        End Get
        Set(value As String)
            pcit = value
        End Set
    End Property
    Public Property cap As String
        Get
            Return pcap
        End Get
        Set(value As String)
            pcap = value
        End Set
    End Property
    Public Property indirizzo As String
        Get
            Return pind
        End Get
        Set(value As String)
            pind = value
        End Set
    End Property

    Public Property denominazione As String
        Get
            Return pden
        End Get
        Set(value As String)
            pden = value

        End Set
    End Property
    ''' <summary>
    ''' id_azienda is 0 until set. The class does not check that it is positive or unique.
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
