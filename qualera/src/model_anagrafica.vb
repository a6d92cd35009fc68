''' <summary>
''' Holds a single customer or supplier registry record as a flat set of independent values:
''' identity and address, tax codes, contacts, links by numeric id to price list, payment, rate,
''' bank, agent and a plafond article with a description beside each, plafond and certificate
''' amounts, pallet counters, birth data and many flags. Each property only reads or writes its own
''' private field. None of them computes, validates or synchronises another, so every related pair
''' or total must be kept consistent by the code that fills the object.
''' </summary>
Public Class model_anagrafica

    ''' <summary>
    ''' Integer fields start at 0, Boolean at False, Double at 0, and String and Object at Nothing,
    ''' so a new instance reads those values until each is assigned.
    ''' </summary>
    Private pid As Integer
    Private pcod As String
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
    Private pref As String
    Private pcli As Boolean
    Private pforn As Boolean
    ''' <summary>
    ''' The discount is held as text rather than a number, so no arithmetic or range check applies
    ''' to it here.
    ''' </summary>
    Private pscon As String
    Private pidlst As Integer
    Private pdsls As String
    Private pann As String
    Private pidnaz As Integer
    Private pdsnaz As String
    Private pidpag As Integer
    Private pdspag As String
    Private pidiva As Integer
    Private pdscdiv As String
    Private pidbn As Integer
    Private pdsbn As String
    Private pcoordbc As String
    Private pdsann As String
    Private ptrasp As Boolean
    Private pnome As String
    Private pcognome As String
    ''' <summary>
    ''' Typed Object rather than Date, so it can hold Nothing or any other value; callers must
    ''' convert it before doing any date arithmetic.
    ''' </summary>
    Private pdatanasc As Object
    Private pluogo As String
    Private psesso As String
    ''' <summary>
    ''' A second fiscal-code field, separate from pcodfisc: codice_fiscale and cod_fisco read and
    ''' write different storage, so setting one leaves the other as it was.
    ''' </summary>
    Private pcodfisco As String
    Private pstatoditta As String
    Private pemaq As String
    Private pemvd As String
    Private pindagg As String
    Private fkag As Integer
    Private pdnag As String
    ''' <summary>
    ''' Plafond total. plafon, plafon_speso and plafon_disponobile are stored separately, so with
    ''' 10000 total and 2500 spent, the available amount stays whatever was last assigned rather
    ''' than becoming 7500.
    ''' </summary>
    Private pplaf As Double
    Private pcdfe As String
    Private pcodisc As String
    Private pdsdicint As String
    Private pstat As Boolean
    Private pplafsp As Double
    Private pplafdisp As Double
    ''' <summary>
    ''' A plain Integer year with no range check; it reads 0 until assigned.
    ''' </summary>
    Private panno As Integer
    Private pidpaes As String
    Private pcod2 As String
    Private pesp As Boolean
    Private pcodprov As String
    Private pcodcom As String
    Private pautoft As Boolean
    Private pemft As Boolean
    Private pcom As Boolean
    Private pdsiva As String
    ''' <summary>
    ''' pedane_date, pedane_rese and plafon_pedane are independent Doubles, and no balance such as
    ''' given minus returned is computed here.
    ''' </summary>
    Private ppedane As Double
    Private ppedanerese As Double
    Private pplafonpedane As Double
    Private pcciaa As String
    Private pricv As Boolean
    ''' <summary>
    ''' An Object like the other date fields, so an unset request date can stay Nothing.
    ''' </summary>
    Private pdatarichplafon As Object
    Private pesportasiancf As Boolean
    Private fkarticoloplafon As Integer
    Private pdartplaf As String
    Private pscadcert As Object
    Private pncert As String
    ''' <summary>
    ''' The certificate amount and its remaining availability are stored apart, with no link to each
    ''' other or to the main plafond fields.
    ''' </summary>
    Private pplafoncert As Double
    Private pdispcert As Double
    Private pannotazione_contratto As String
    Private ptecn As Boolean
    ''' <summary>
    ''' The three voci flags are separate Booleans, so any combination can be set, including all
    ''' three True or all False; nothing here makes them exclusive.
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
    
    Public Property tecnico() As Boolean
        Get
            Return ptecn
        End Get
        Set(ByVal value As Boolean)
            ptecn = value
        End Set
    End Property
    ''' <summary>
    ''' A third annotation field, separate from annotazione_destinazione and annotazione_documento.
    ''' </summary>
    Public Property annotazione_contratto() As String
        Get
            Return pannotazione_contratto
        End Get
        Set(ByVal value As String)
            pannotazione_contratto = value
        End Set
    End Property
    ''' <summary>
    ''' Setting plafoncert does not refresh this value; it changes only when it is assigned
    ''' directly.
    ''' </summary>
    Public Property dispcert() As Double
        Get
            Return pdispcert
        End Get
        Set(ByVal value As Double)
            pdispcert = value
        End Set
    End Property
    Public Property plafoncert() As Double
        Get
            Return pplafoncert
        End Get
        Set(ByVal value As Double)
            pplafoncert = value
        End Set
    End Property
    Public Property numero_cert() As String
        Get
            Return pncert
        End Get
        Set(ByVal value As String)
            pncert = value
        End Set
    End Property
    ''' <summary>
    ''' Returns the stored Object as it is, so a caller comparing it with a date must first check
    ''' for Nothing and then convert it.
    ''' </summary>
    Public Property scadenza_cert() As Object
        Get
            Return pscadcert
        End Get
        Set(ByVal value As Object)
            pscadcert = value
        End Set
    End Property

    Public Property descrizione_articolo_plafon() As String
        Get
            Return pdartplaf
        End Get
        Set(ByVal value As String)
            pdartplaf = value
        End Set
    End Property

    ''' <summary>
    ''' The article id and descrizione_articolo_plafon travel together but are independent; updating
    ''' one does not reload the other.
    ''' </summary>
    Public Property fk_articoloplafon() As Integer
        Get
            Return fkarticoloplafon
        End Get
        Set(ByVal value As Integer)
            fkarticoloplafon = value
        End Set
    End Property

    ''' <summary>
    ''' A plain flag; this class gives it no effect on codice_fiscale or cod_fisco.
    ''' </summary>
    Public Property esporta_sian_come_cdo_fisc() As Boolean
        Get
            Return pesportasiancf
        End Get
        Set(ByVal value As Boolean)
            pesportasiancf = value
        End Set
    End Property

    Public Property data_richiesta_plafon() As Object
        Get
            Return pdatarichplafon
        End Get
        Set(ByVal value As Object)
            pdatarichplafon = value
        End Set
    End Property

    Public Property ricevuta_fiscale() As Boolean
        Get
            Return pricv
        End Get
        Set(ByVal value As Boolean)
            pricv = value
        End Set
    End Property

    Public Property cciaa() As String
        Get
            Return pcciaa
        End Get
        Set(ByVal value As String)
            pcciaa = value
        End Set
    End Property

    Public Property plafon_pedane() As Double
        Get
            Return pplafonpedane
        End Get
        Set(ByVal value As Double)
            pplafonpedane = value
        End Set
    End Property
    Public Property pedane_rese() As Double
        Get
            Return ppedanerese
        End Get
        Set(ByVal value As Double)
            ppedanerese = value
        End Set
    End Property
    Public Property pedane_date() As Double
        Get
            Return ppedane
        End Get
        Set(ByVal value As Double)
            ppedane = value
        End Set
    End Property
    ''' <summary>
    ''' Backs pdsiva, a field separate from descrizione_codice_iva (pdscdiv), so the two can hold
    ''' different texts for the same record.
    ''' </summary>
    Public Property descrizione_iva() As String
        Get
            Return pdsiva
        End Get
        Set(ByVal value As String)
            pdsiva = value
        End Set
    End Property

    Public Property committente() As Boolean
        Get
            Return pcom
        End Get
        Set(ByVal value As Boolean)
            pcom = value
        End Set
    End Property

    ''' <summary>
    ''' emette_fattura, autofattura and committente are separate flags with no rule tying them
    ''' together, so any combination is accepted.
    ''' </summary>
    Public Property emette_fattura() As Boolean
        Get
            Return pemft
        End Get
        Set(ByVal value As Boolean)
            pemft = value
        End Set
    End Property

    Public Property autofattura() As Boolean
        Get
            Return pautoft
        End Get
        Set(ByVal value As Boolean)
            pautoft = value
        End Set
    End Property

    ''' <summary>
    ''' codice_comune and codice_provincia sit alongside citta and prov as separate text and are not
    ''' derived from them.
    ''' </summary>
    Public Property codice_comune() As String
        Get
            Return pcodcom
        End Get
        Set(ByVal value As String)
            pcodcom = value
        End Set
    End Property

    Public Property codice_provincia() As String
        Get
            Return pcodprov
        End Get
        Set(ByVal value As String)
            pcodprov = value
        End Set
    End Property
    ''' <summary>
    ''' Only callers set this; the class never marks the record as exported by itself.
    ''' </summary>
    Public Property esportato() As Boolean
        Get
            Return pesp
        End Get
        Set(ByVal value As Boolean)
            pesp = value
        End Set
    End Property
    Public Property codice2() As String
        Get
            Return pcod2
        End Get
        Set(ByVal value As String)
            pcod2 = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the other ids this one is a String, so it starts as Nothing rather than 0 like the
    ''' Integer foreign keys.
    ''' </summary>
    Public Property id_paese() As String
        Get
            Return pidpaes
        End Get
        Set(ByVal value As String)
            pidpaes = value
        End Set
    End Property
    Public Property anno() As Integer
        Get
            Return panno
        End Get
        Set(ByVal value As Integer)
            panno = value
        End Set
    End Property
    ''' <summary>
    ''' Returns pplafdisp exactly as last set; it is not derived from plafon and plafon_speso.
    ''' </summary>
    Public Property plafon_disponobile() As Double
        Get
            Return pplafdisp
        End Get
        Set(ByVal value As Double)
            pplafdisp = value
        End Set
    End Property
    Public Property plafon_speso() As Double
        Get
            Return pplafsp
        End Get
        Set(ByVal value As Double)
            pplafsp = value
        End Set
    End Property
    ''' <summary>
    ''' Reads and writes pstat, a flag the class never sets on its own.
    ''' </summary>
    Public Property completa() As Boolean
        Get
            Return pstat
        End Get
        Set(ByVal value As Boolean)
            pstat = value
        End Set
    End Property
    Public Property descrizione_dichiarazione_intendo() As String
        Get
            Return pdsdicint
        End Get
        Set(ByVal value As String)
            pdsdicint = value
        End Set
    End Property
    Public Property codiceceiscrizione() As String
        Get
            Return pcodisc
        End Get
        Set(ByVal value As String)
            pcodisc = value
        End Set
    End Property

    Public Property codice_fattureelettronica() As String
        Get
            Return pcdfe
        End Get
        Set(ByVal value As String)
            pcdfe = value
        End Set
    End Property

    Public Property plafon() As Double
        Get
            Return pplaf
        End Get
        Set(ByVal value As Double)
            pplaf = value
        End Set
    End Property

    Public Property denominazione_agente() As String
        Get
            Return pdnag
        End Get
        Set(ByVal value As String)
            pdnag = value
        End Set
    End Property

    ''' <summary>
    ''' Holds only the agent id; denominazione_agente is a separate copy of the name and is not
    ''' refreshed when this changes.
    ''' </summary>
    Public Property fk_agente() As Integer
        Get
            Return fkag
        End Get
        Set(ByVal value As Integer)
            fkag = value
        End Set
    End Property

    ''' <summary>
    ''' A single text value kept on the record; it is neither linked to separate address objects nor
    ''' rebuilt from them.
    ''' </summary>
    Public Property indirizzo_aggiuntivo() As String
        Get
            Return pindagg
        End Get
        Set(ByVal value As String)
            pindagg = value
        End Set
    End Property

    Public Property email_vendite() As String
        Get
            Return pemvd
        End Get
        Set(ByVal value As String)
            pemvd = value
        End Set
    End Property

    ''' <summary>
    ''' email_acquisti and email_vendite are kept apart from the general email field, and no
    ''' fallback to it is applied here.
    ''' </summary>
    Public Property email_acquisti() As String
        Get
            Return pemaq
        End Get
        Set(ByVal value As String)
            pemaq = value
        End Set
    End Property

    ''' <summary>
    ''' Free-text status; no fixed set of values is enforced here.
    ''' </summary>
    Public Property stato_ditta() As String
        Get
            Return pstatoditta
        End Get
        Set(ByVal value As String)
            pstatoditta = value
        End Set
    End Property

    Public Property cod_fisco() As String
        Get
            Return pcodfisco
        End Get
        Set(ByVal value As String)
            pcodfisco = value
        End Set
    End Property

    Public Property sesso() As String
        Get
            Return psesso
        End Get
        Set(ByVal value As String)
            psesso = value
        End Set
    End Property

    Public Property luogo_di_nascita() As String
        Get
            Return pluogo
        End Get
        Set(ByVal value As String)
            pluogo = value
        End Set
    End Property

    ''' <summary>
    ''' Typed Object like the other dates. Together with nome, cognome, luogo_di_nascita and sesso,
    ''' it is stored as given with no consistency check against either fiscal-code field.
    ''' </summary>
    Public Property data_nascita() As Object
        Get
            Return pdatanasc
        End Get
        Set(ByVal value As Object)
            pdatanasc = value
        End Set
    End Property

    Public Property cognome() As String
        Get
            Return pcognome
        End Get
        Set(ByVal value As String)
            pcognome = value
        End Set
    End Property

    Public Property nome() As String
        Get
            Return pnome
        End Get
        Set(ByVal value As String)
            pnome = value
        End Set
    End Property

    ''' <summary>
    ''' Another independent role flag beside cliente and fornitore, with no tie to either.
    ''' </summary>
    Public Property trasportatore() As Boolean
        Get
            Return ptrasp
        End Get
        Set(ByVal value As Boolean)
            ptrasp = value
        End Set
    End Property

    Public Property annotazione_documento() As String
        Get
            Return pdsann
        End Get
        Set(ByVal value As String)
            pdsann = value
        End Set
    End Property

    Public Property coordinate_bancarie() As String
        Get
            Return pcoordbc
        End Get
        Set(ByVal value As String)
            pcoordbc = value
        End Set
    End Property

    Public Property descrizione_banca() As String
        Get
            Return pdsbn
        End Get
        Set(ByVal value As String)
            pdsbn = value
        End Set
    End Property

    ''' <summary>
    ''' The bank id, its description and coordinate_bancarie are three independent values; changing
    ''' the id leaves the other two untouched.
    ''' </summary>
    Public Property fk_banca() As Integer
        Get
            Return pidbn
        End Get
        Set(ByVal value As Integer)
            pidbn = value
        End Set
    End Property

    Public Property descrizione_codice_iva() As String
        Get
            Return pdscdiv
        End Get
        Set(ByVal value As String)
            pdscdiv = value
        End Set
    End Property

    ''' <summary>
    ''' Links to a rate by id only; the rate value itself is not carried on this object, only its
    ''' descriptions.
    ''' </summary>
    Public Property fk_iva() As Integer
        Get
            Return pidiva
        End Get
        Set(ByVal value As Integer)
            pidiva = value
        End Set
    End Property

    Public Property descrizione_pagamento() As String
        Get
            Return pdspag
        End Get
        Set(ByVal value As String)
            pdspag = value
        End Set
    End Property

    ''' <summary>
    ''' The payment id has descrizione_pagamento beside it; both are plain fields, so a caller
    ''' copying a record must set both.
    ''' </summary>
    Public Property fk_pagamento() As Integer
        Get
            Return pidpag
        End Get
        Set(ByVal value As Integer)
            pidpag = value
        End Set
    End Property

    Public Property descrizione_nazione() As String
        Get
            Return pdsnaz
        End Get
        Set(ByVal value As String)
            pdsnaz = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes pann; there is no property named annotazione here, and
    ''' annotazione_documento uses a different field, pdsann.
    ''' </summary>
    Public Property annotazione_destinazione() As String
        Get
            Return pann
        End Get
        Set(ByVal value As String)
            pann = value
        End Set
    End Property

    Public Property descrizione_listino() As String
        Get
            Return pdsls
        End Get
        Set(ByVal value As String)
            pdsls = value
        End Set
    End Property

    ''' <summary>
    ''' Price list link; it reads 0 when unset, and no check here tells that apart from a real id of
    ''' 0.
    ''' </summary>
    Public Property fk_listino() As Integer
        Get
            Return pidlst
        End Get
        Set(ByVal value As Integer)
            pidlst = value
        End Set
    End Property

    Public Property sconto() As String
        Get
            Return pscon
        End Get
        Set(ByVal value As String)
            pscon = value
        End Set
    End Property

    ''' <summary>
    ''' fornitore and cliente are independent flags, so a record may be both a customer and a
    ''' supplier, or neither.
    ''' </summary>
    Public Property fornitore() As Boolean
        Get
            Return pforn
        End Get
        Set(ByVal value As Boolean)
            pforn = value
        End Set
    End Property

    Public Property cliente() As Boolean
        Get
            Return pcli
        End Get
        Set(ByVal value As Boolean)
            pcli = value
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

    ''' <summary>
    ''' Text with no format check, so leading zeros and any length are kept as given.
    ''' </summary>
    Public Property partita_iva() As String
        Get
            Return ppiva
        End Get
        Set(ByVal value As String)
            ppiva = value
        End Set
    End Property

    ''' <summary>
    ''' Free text like citta and cap; nothing checks it against codice_provincia.
    ''' </summary>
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

    ''' <summary>
    ''' Display name only; nome and cognome are stored separately, and denominazione is not built
    ''' from them.
    ''' </summary>
    Public Property denominazione() As String
        Get
            Return pden
        End Get
        Set(ByVal value As String)
            pden = value
        End Set
    End Property

    ''' <summary>
    ''' Primary code; codice2 is a second, unrelated text value that is not derived from it.
    ''' </summary>
    Public Property codice() As String
        Get
            Return pcod
        End Get
        Set(ByVal value As String)
            pcod = value
        End Set
    End Property

    ''' <summary>
    ''' Record id; it stays 0 on a new instance until assigned, with no check against duplicates or
    ''' negative values.
    ''' </summary>
    Public Property id_anagrafica() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property
End Class
