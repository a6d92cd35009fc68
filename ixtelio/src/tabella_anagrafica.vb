Imports System.Data.OleDb

''' <summary>
''' Plain data holder for one customer or supplier record. Setters store values exactly as given;
''' nothing here checks or converts them. Until set, strings are Nothing rather than "", numbers are
''' 0, Booleans are False, and Object fields are Nothing.
''' </summary>
Public Class tabella_anagrafica
    '****************************campi database Sian Totale******************************
    Private pid As Integer
    ''' <summary>
    ''' pcod backs codice and pcod2, further down, backs codice2; each setter writes only its own
    ''' field, so changing one code never changes the other.
    ''' </summary>
    Private pcod As String
    ''' <summary>
    ''' pden is reached only through denominazione and stays Nothing until assigned, so test it or
    ''' append "" before calling String members on it.
    ''' </summary>
    Private pden As String
    ''' <summary>
    ''' pind backs indirizzo, while indirizzo_aggiuntivo keeps its text in the separate field
    ''' pindagg.
    ''' </summary>
    Private pind As String
    Private pcap As String
    Private pcit As String
    Private pprov As String
    Private ppiva As String
    ''' <summary>
    ''' pcodfisc is the field behind codice_fiscale; pcodfisco, a few lines below, is a second
    ''' String read and written only by cod_fisco.
    ''' </summary>
    Private pcodfisc As String
    Private ptel As String
    Private pfax As String
    Private pemail As String
    Private psito As String
    Private pcell As String
    Private pref As String
    ''' <summary>
    ''' pcli and pforn back cliente and fornitore and both start as False, so a freshly created
    ''' record has neither flag until a caller sets one.
    ''' </summary>
    Private pcli As Boolean
    Private pforn As Boolean
    Private pscon As String
    ''' <summary>
    ''' pidlst holds the Integer for fk_listino and pdsls the text for descrizione_listino.
    ''' </summary>
    Private pidlst As Integer
    Private pdsls As String
    Private pann As String
    Private pidnaz As Integer
    Private pdsnaz As String
    Private pidpag As Integer
    Private pdspag As String
    Private pidiva As Integer
    ''' <summary>
    ''' pidiva backs fk_iva and pdscdiv backs descrizione_codice_iva; the id stays 0 until set, even
    ''' if a description has been assigned.
    ''' </summary>
    Private pdscdiv As String
    Private pidbn As Integer
    Private pdsbn As String
    Private pcoordbc As String
    Private pdsann As String
    Private ptrasp As Boolean
    Private pnome As String
    Private pcognome As String
    ''' <summary>
    ''' Declared Object rather than Date, so an unset value is Nothing instead of the default value
    ''' a Date field would take.
    ''' </summary>
    Private pdatanasc As Object
    Private pluogo As String
    Private psesso As String
    Private pcodfisco As String
    Private pstatoditta As String
    Private pemaq As String
    Private pemvd As String
    Private pindagg As String
    ''' <summary>
    ''' fkag, named without the p prefix, backs fk_agente; fkarticoloplafon follows the same pattern
    ''' for fk_articoloplafon.
    ''' </summary>
    Private fkag As Integer
    Private pdnag As String
    ''' <summary>
    ''' Example: after plafon is set to 1000 and plafon_speso to 300, plafon_disponobile still reads
    ''' 0 until a caller assigns 700 to it.
    ''' </summary>
    Private pplaf As Double
    Private pcdfe As String
    Private pcodisc As String
    Private pdsdicint As String
    ''' <summary>
    ''' pstat is read and written only through the completa property.
    ''' </summary>
    Private pstat As Boolean
    Private pplafsp As Double
    Private pplafdisp As Double
    Private panno As Integer
    Private pidpaes As String
    Private pcod2 As String
    ''' <summary>
    ''' pesp backs esportato and pesportasiancf backs esporta_sian_come_cdo_fisc; the two flags are
    ''' stored separately, and setting one leaves the other as it was.
    ''' </summary>
    Private pesp As Boolean
    Private pcodprov As String
    Private pcodcom As String
    Private pautoft As Boolean
    Private pemft As Boolean
    Private pcom As Boolean
    Private pdsiva As String
    ''' <summary>
    ''' ppedane is the field behind pedane_date, ppedanerese is behind pedane_rese and pplafonpedane
    ''' is behind plafon_pedane.
    ''' </summary>
    Private ppedane As Double
    Private ppedanerese As Double
    Private pplafonpedane As Double
    Private pcciaa As String
    Private pricv As Boolean
    ''' <summary>
    ''' pdatarichplafon and pscadcert are typed Object like pdatanasc, so each of the three can hold
    ''' a boxed Date, DBNull.Value or Nothing.
    ''' </summary>
    Private pdatarichplafon As Object
    Private pesportasiancf As Boolean
    Private fkarticoloplafon As Integer
    Private pdartplaf As String
    Private pscadcert As Object
    Private pncert As String
    ''' <summary>
    ''' Example: after plafoncert is set to 500 and dispcert is never assigned, dispcert reads 0 and
    ''' not 500.
    ''' </summary>
    Private pplafoncert As Double
    Private pdispcert As Double
    ''' <summary>
    ''' pannotazione_contratto is separate from pann, behind annotazione, and from pdsann, behind
    ''' annotazione_documento; each of the three notes has its own field.
    ''' </summary>
    Private pannotazione_contratto As String
    ''' <summary>
    ''' Auto-implemented, unlike the other properties, so it has no named backing field to read
    ''' directly.
    ''' </summary>
    Public Property tecnico As Boolean

    ''' <summary>
    ''' A plain wrapper over pannotazione_contratto that behaves like the auto-implemented tecnico,
    ''' except that its value lives in a named field the class can read directly.
    ''' </summary>
    Public Property annotazione_contratto() As String
        Get
            Return Me.pannotazione_contratto
        End Get
        Set(ByVal value As String)
            Me.pannotazione_contratto = value
        End Set
    End Property

    ''' <summary>
    ''' dispcert and plafoncert are likewise stored separately, and neither is computed from the
    ''' other.
    ''' </summary>
    Public Property dispcert() As Double
        Get
            Return Me.pdispcert
        End Get
        Set(ByVal value As Double)
            Me.pdispcert = value
        End Set
    End Property

    Public Property plafoncert() As Double
        Get
            Return Me.pplafoncert
        End Get
        Set(ByVal value As Double)
            Me.pplafoncert = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as a String in pncert, so a certificate number that contains letters or leading zeros
    ''' is returned exactly as it was set.
    ''' </summary>
    Public Property numero_cert() As String
        Get
            Return Me.pncert
        End Get
        Set(ByVal value As String)
            Me.pncert = value
        End Set
    End Property

    ''' <summary>
    ''' Object as well, so an empty expiry stays distinguishable from a real date; test before
    ''' converting.
    ''' </summary>
    Public Property scadenza_cert() As Object
        Get
            ' Converting the stored value with CDate turns Nothing into the default Date, while
            ' DBNull.Value throws InvalidCastException, so the check has to come before the
            ' conversion.
            Return Me.pscadcert
        End Get
        Set(ByVal value As Object)
            Me.pscadcert = value
        End Set
    End Property

    Public Property descrizione_articolo_plafon() As String
        Get
            Return Me.pdartplaf
        End Get
        Set(ByVal value As String)
            Me.pdartplaf = value
        End Set
    End Property

    Public Property fk_articoloplafon() As Integer
        Get
            Return Me.fkarticoloplafon
        End Get
        Set(ByVal value As Integer)
            Me.fkarticoloplafon = value
        End Set
    End Property

    ''' <summary>
    ''' This flag is separate from both cod_fisco and codice_fiscale; setting it changes neither
    ''' String.
    ''' </summary>
    Public Property esporta_sian_come_cdo_fisc() As Boolean
        Get
            Return Me.pesportasiancf
        End Get
        Set(ByVal value As Boolean)
            Me.pesportasiancf = value
        End Set
    End Property

    ''' <summary>
    ''' Object for the same reason as data_nascita; it may hold Nothing or DBNull.Value instead of a
    ''' date.
    ''' </summary>
    Public Property data_richiesta_plafon() As Object
        Get
            Return Me.pdatarichplafon
        End Get
        Set(ByVal value As Object)
            Me.pdatarichplafon = value
        End Set
    End Property

    ''' <summary>
    ''' ricevuta_fiscale is False until set, so a new record reads as False, not as unknown.
    ''' </summary>
    Public Property ricevuta_fiscale() As Boolean
        Get
            Return Me.pricv
        End Get
        Set(ByVal value As Boolean)
            Me.pricv = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing until set; it has no link to any other property of the record.
    ''' </summary>
    Public Property cciaa() As String
        Get
            Return Me.pcciaa
        End Get
        Set(ByVal value As String)
            Me.pcciaa = value
        End Set
    End Property

    ''' <summary>
    ''' plafon_pedane, pedane_date and pedane_rese are independent values; none is derived here from
    ''' the others.
    ''' </summary>
    Public Property plafon_pedane() As Double
        Get
            Return Me.pplafonpedane
        End Get
        Set(ByVal value As Double)
            Me.pplafonpedane = value
        End Set
    End Property

    Public Property pedane_rese() As Double
        Get
            Return Me.ppedanerese
        End Get
        Set(ByVal value As Double)
            Me.ppedanerese = value
        End Set
    End Property

    ''' <summary>
    ''' pedane_date reads the field with no suffix, ppedane, not one named after the property.
    ''' </summary>
    Public Property pedane_date() As Double
        Get
            Return Me.ppedane
        End Get
        Set(ByVal value As Double)
            Me.ppedane = value
        End Set
    End Property

    ''' <summary>
    ''' descrizione_iva reads pdsiva, which is separate from pdscdiv behind descrizione_codice_iva,
    ''' and neither description is tied to fk_iva.
    ''' </summary>
    Public Property descrizione_iva() As String
        Get
            Return Me.pdsiva
        End Get
        Set(ByVal value As String)
            Me.pdsiva = value
        End Set
    End Property

    ''' <summary>
    ''' committente, emette_fattura and autofattura are three separate flags, and nothing here stops
    ''' more than one from being True.
    ''' </summary>
    Public Property committente() As Boolean
        Get
            Return Me.pcom
        End Get
        Set(ByVal value As Boolean)
            Me.pcom = value
        End Set
    End Property

    Public Property emette_fattura() As Boolean
        Get
            Return Me.pemft
        End Get
        Set(ByVal value As Boolean)
            Me.pemft = value
        End Set
    End Property

    ''' <summary>
    ''' pautoft is used without the Me. qualifier, which refers to the same field because no local
    ''' shares its name; codice2, id_paese, plafon_disponobile and the data_nascita setter do the
    ''' same.
    ''' </summary>
    Public Property autofattura() As Boolean
        Get
            Return pautoft
        End Get
        Set(ByVal value As Boolean)
            pautoft = value
        End Set
    End Property

    ''' <summary>
    ''' codice_comune and codice_provincia have their own fields, so setting them leaves citta and
    ''' prov unchanged.
    ''' </summary>
    Public Property codice_comune() As String
        Get
            Return Me.pcodcom
        End Get
        Set(ByVal value As String)
            Me.pcodcom = value
        End Set
    End Property

    Public Property codice_provincia() As String
        Get
            Return Me.pcodprov
        End Get
        Set(ByVal value As String)
            Me.pcodprov = value
        End Set
    End Property

    ''' <summary>
    ''' False until set, so an unsaved record created in code reads as not exported.
    ''' </summary>
    Public Property esportato() As Boolean
        Get
            Return Me.pesp
        End Get
        Set(ByVal value As Boolean)
            Me.pesp = value
        End Set
    End Property

    ''' <summary>
    ''' codice2 keeps its own text in pcod2 and does not fall back to codice when left Nothing.
    ''' </summary>
    Public Property codice2() As String
        Get
            Return pcod2
        End Get
        Set(ByVal value As String)
            pcod2 = value
        End Set
    End Property

    ''' <summary>
    ''' A String, unlike the Integer fk_ ids, so it keeps whatever text it is given, leading zeros
    ''' included.
    ''' </summary>
    Public Property id_paese() As String
        Get
            Return pidpaes
        End Get
        Set(ByVal value As String)
            pidpaes = value
        End Set
    End Property

    ''' <summary>
    ''' Stays 0 until set, which is indistinguishable here from an explicit year of 0.
    ''' </summary>
    Public Property anno() As Integer
        Get
            Return Me.panno
        End Get
        Set(ByVal value As Integer)
            Me.panno = value
        End Set
    End Property

    ''' <summary>
    ''' plafon, plafon_speso and plafon_disponobile are three separate stored values. This class
    ''' never derives the available amount from the other two, so whoever sets them must keep them
    ''' consistent.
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
            Return Me.pplafsp
        End Get
        Set(ByVal value As Double)
            Me.pplafsp = value
        End Set
    End Property

    ''' <summary>
    ''' completa is a stored flag and is not computed from the other fields, so a record whose
    ''' strings are all Nothing can still report True if a caller sets it.
    ''' </summary>
    Public Property completa() As Boolean
        Get
            Return Me.pstat
        End Get
        Set(ByVal value As Boolean)
            Me.pstat = value
        End Set
    End Property

    ''' <summary>
    ''' pdsdicint is a free-text String with no companion id property.
    ''' </summary>
    Public Property descrizione_dichiarazione_intendo() As String
        Get
            Return Me.pdsdicint
        End Get
        Set(ByVal value As String)
            Me.pdsdicint = value
        End Set
    End Property

    ''' <summary>
    ''' Backed by pcodisc and kept as text, so its content is never parsed or formatted here.
    ''' </summary>
    Public Property codiceceiscrizione() As String
        Get
            Return Me.pcodisc
        End Get
        Set(ByVal value As String)
            Me.pcodisc = value
        End Set
    End Property

    ''' <summary>
    ''' pcdfe stays Nothing until set, so callers must not assume an empty string when the code is
    ''' missing.
    ''' </summary>
    Public Property codice_fattureelettronica() As String
        Get
            Return Me.pcdfe
        End Get
        Set(ByVal value As String)
            Me.pcdfe = value
        End Set
    End Property

    ''' <summary>
    ''' As a Double the amount is binary floating point, so for example 0.1 plus 0.2 does not equal
    ''' exactly 0.3, and comparisons of plafon amounts need a tolerance or rounding.
    ''' </summary>
    Public Property plafon() As Double
        Get
            Return Me.pplaf
        End Get
        Set(ByVal value As Double)
            Me.pplaf = value
        End Set
    End Property

    Public Property denominazione_agente() As String
        Get
            Return Me.pdnag
        End Get
        Set(ByVal value As String)
            Me.pdnag = value
        End Set
    End Property

    ''' <summary>
    ''' Each fk_ id here is paired with a description property. Nothing links the two, so changing
    ''' fk_agente leaves denominazione_agente unchanged. The same holds for listino, pagamento, iva,
    ''' banca and articoloplafon.
    ''' </summary>
    Public Property fk_agente() As Integer
        Get
            Return Me.fkag
        End Get
        Set(ByVal value As Integer)
            Me.fkag = value
        End Set
    End Property


    ''' <summary>
    ''' indirizzo_aggiuntivo is independent of indirizzo; neither property copies or merges the
    ''' other.
    ''' </summary>
    Public Property indirizzo_aggiuntivo() As String
        Get
            Return Me.pindagg
        End Get
        Set(ByVal value As String)
            Me.pindagg = value
        End Set
    End Property

    ''' <summary>
    ''' email_vendite and email_acquisti each have their own field and neither falls back to email
    ''' when left Nothing.
    ''' </summary>
    Public Property email_vendite() As String
        Get
            Return Me.pemvd
        End Get
        Set(ByVal value As String)
            Me.pemvd = value
        End Set
    End Property

    Public Property email_acquisti() As String
        Get
            Return Me.pemaq
        End Get
        Set(ByVal value As String)
            Me.pemaq = value
        End Set
    End Property

    ''' <summary>
    ''' A String, not a Boolean, so whatever text the caller stores is returned unchanged.
    ''' </summary>
    Public Property stato_ditta() As String
        Get
            Return Me.pstatoditta
        End Get
        Set(ByVal value As String)
            Me.pstatoditta = value
        End Set
    End Property

    ''' <summary>
    ''' A separate field from codice_fiscale; setting one leaves the other unchanged.
    ''' </summary>
    Public Property cod_fisco() As String
        Get
            Return Me.pcodfisco
        End Get
        Set(ByVal value As String)
            Me.pcodfisco = value
        End Set
    End Property

    ''' <summary>
    ''' Any text is accepted, including more than one character or Nothing.
    ''' </summary>
    Public Property sesso() As String
        Get
            Return Me.psesso
        End Get
        Set(ByVal value As String)
            Me.psesso = value
        End Set
    End Property

    ''' <summary>
    ''' luogo_di_nascita is plain text, with no link to codice_comune or codice_provincia.
    ''' </summary>
    Public Property luogo_di_nascita() As String
        Get
            Return Me.pluogo
        End Get
        Set(ByVal value As String)
            Me.pluogo = value
        End Set
    End Property

    ''' <summary>
    ''' Typed Object so it can carry a Date, Nothing or DBNull.Value straight from a data reader.
    ''' Callers must test the value before converting it to a date.
    ''' </summary>
    Public Property data_nascita() As Object
        Get
            Return Me.pdatanasc
        End Get
        Set(ByVal value As Object)
            pdatanasc = value
        End Set
    End Property

    ''' <summary>
    ''' cognome and nome are separate from denominazione; setting both leaves denominazione as it
    ''' was.
    ''' </summary>
    Public Property cognome() As String
        Get
            Return Me.pcognome
        End Get
        Set(ByVal value As String)
            Me.pcognome = value
        End Set
    End Property

    Public Property nome() As String
        Get
            Return Me.pnome
        End Get
        Set(ByVal value As String)
            Me.pnome = value
        End Set
    End Property

    ''' <summary>
    ''' trasportatore is a separate flag from cliente and fornitore and starts as False.
    ''' </summary>
    Public Property trasportatore() As Boolean
        Get
            Return Me.ptrasp
        End Get
        Set(ByVal value As Boolean)
            Me.ptrasp = value
        End Set
    End Property

    ''' <summary>
    ''' annotazione_documento reads pdsann, while annotazione reads pann; the two notes do not share
    ''' storage.
    ''' </summary>
    Public Property annotazione_documento() As String
        Get
            Return Me.pdsann
        End Get
        Set(ByVal value As String)
            Me.pdsann = value
        End Set
    End Property

    ''' <summary>
    ''' coordinate_bancarie has no link to fk_banca or descrizione_banca, so changing the bank id
    ''' leaves this text as it was.
    ''' </summary>
    Public Property coordinate_bancarie() As String
        Get
            Return Me.pcoordbc
        End Get
        Set(ByVal value As String)
            Me.pcoordbc = value
        End Set
    End Property

    Public Property descrizione_banca() As String
        Get
            Return Me.pdsbn
        End Get
        Set(ByVal value As String)
            Me.pdsbn = value
        End Set
    End Property

    ''' <summary>
    ''' pidbn stays 0 until set, which looks the same as an explicit id of 0.
    ''' </summary>
    Public Property fk_banca() As Integer
        Get
            Return Me.pidbn
        End Get
        Set(ByVal value As Integer)
            Me.pidbn = value
        End Set
    End Property


    Public Property descrizione_codice_iva() As String
        Get
            Return Me.pdscdiv
        End Get
        Set(ByVal value As String)
            Me.pdscdiv = value
        End Set
    End Property


    Public Property fk_iva() As Integer
        Get
            Return Me.pidiva
        End Get
        Set(ByVal value As Integer)
            Me.pidiva = value
        End Set
    End Property

    Public Property descrizione_pagamento() As String
        Get
            Return Me.pdspag
        End Get
        Set(ByVal value As String)
            Me.pdspag = value
        End Set
    End Property


    ''' <summary>
    ''' pidpag backs this id and pdspag backs descrizione_pagamento; the two are set independently.
    ''' </summary>
    Public Property fk_pagamento() As Integer
        Get
            Return Me.pidpag
        End Get
        Set(ByVal value As Integer)
            Me.pidpag = value
        End Set
    End Property

    ''' <summary>
    ''' Only text is stored; setting it does not consult manager_tabella_nazioni, so it can differ
    ''' from the denominazione held in the nazioni table.
    ''' </summary>
    Public Property descrizione_nazione() As String
        Get
            Return Me.pdsnaz
        End Get
        Set(ByVal value As String)
            Me.pdsnaz = value
        End Set
    End Property

    Public Property annotazione() As String
        Get
            Return Me.pann
        End Get
        Set(ByVal value As String)
            Me.pann = value
        End Set
    End Property

    Public Property descrizione_listino() As String
        Get
            Return Me.pdsls
        End Get
        Set(ByVal value As String)
            Me.pdsls = value
        End Set
    End Property


    ''' <summary>
    ''' Like the other fk_ ids, this Integer starts at 0 and is never checked against any table
    ''' here.
    ''' </summary>
    Public Property fk_listino() As Integer
        Get
            Return Me.pidlst
        End Get
        Set(ByVal value As Integer)
            Me.pidlst = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a String, so the discount is kept as text and any parsing is left to callers.
    ''' </summary>
    Public Property sconto() As String
        Get
            Return Me.pscon
        End Get
        Set(ByVal value As String)
            Me.pscon = value
        End Set
    End Property

    ''' <summary>
    ''' fornitore has its own field, pforn, so turning it on does not clear cliente.
    ''' </summary>
    Public Property fornitore() As Boolean
        Get
            Return Me.pforn
        End Get
        Set(ByVal value As Boolean)
            Me.pforn = value
        End Set
    End Property

    ''' <summary>
    ''' cliente and fornitore are separate flags, so one record can be both a customer and a
    ''' supplier, or neither.
    ''' </summary>
    Public Property cliente() As Boolean
        Get
            Return Me.pcli
        End Get
        Set(ByVal value As Boolean)
            Me.pcli = value
        End Set
    End Property

    ''' <summary>
    ''' referente is free text in pref and is separate from nome and cognome.
    ''' </summary>
    Public Property referente() As String
        Get
            Return Me.pref
        End Get
        Set(ByVal value As String)
            Me.pref = value
        End Set
    End Property

    ''' <summary>
    ''' Phone-style values are Strings, so a leading plus sign or zero is kept; as an Integer,
    ''' "0612" would become 612.
    ''' </summary>
    Public Property cellulare() As String
        Get
            Return Me.pcell
        End Get
        Set(ByVal value As String)
            Me.pcell = value
        End Set
    End Property

    Public Property sito_web() As String
        Get
            Return Me.psito
        End Get
        Set(ByVal value As String)
            Me.psito = value
        End Set
    End Property

    Public Property email() As String
        Get
            Return Me.pemail
        End Get
        Set(ByVal value As String)
            Me.pemail = value
        End Set
    End Property

    Public Property fax() As String
        Get
            Return Me.pfax
        End Get
        Set(ByVal value As String)
            Me.pfax = value
        End Set
    End Property

    Public Property telefono() As String
        Get
            Return Me.ptel
        End Get
        Set(ByVal value As String)
            Me.ptel = value
        End Set
    End Property

    ''' <summary>
    ''' codice_fiscale is separate from partita_iva, and a caller that needs either value must set
    ''' each one.
    ''' </summary>
    Public Property codice_fiscale() As String
        Get
            Return Me.pcodfisc
        End Get
        Set(ByVal value As String)
            Me.pcodfisc = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as text so leading zeros survive: "01234" stays five characters, while a numeric type
    ''' would store 1234.
    ''' </summary>
    Public Property partita_iva() As String
        Get
            Return Me.ppiva
        End Get
        Set(ByVal value As String)
            Me.ppiva = value
        End Set
    End Property

    Public Property prov() As String
        Get
            Return Me.pprov
        End Get
        Set(ByVal value As String)
            Me.pprov = value
        End Set
    End Property

    Public Property citta() As String
        Get
            Return Me.pcit
        End Get
        Set(ByVal value As String)
            Me.pcit = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a String, so a code such as "00100" keeps its five characters instead of becoming
    ''' the number 100.
    ''' </summary>
    Public Property cap() As String
        Get
            Return Me.pcap
        End Get
        Set(ByVal value As String)
            Me.pcap = value
        End Set
    End Property

    Public Property indirizzo() As String
        Get
            Return Me.pind
        End Get
        Set(ByVal value As String)
            Me.pind = value
        End Set
    End Property

    ''' <summary>
    ''' Shares its name with tabella_nazioni.denominazione but belongs to a separate class and
    ''' field.
    ''' </summary>
    Public Property denominazione() As String
        Get
            Return Me.pden
        End Get
        Set(ByVal value As String)
            Me.pden = value
        End Set
    End Property

    Public Property codice() As String
        Get
            Return Me.pcod
        End Get
        Set(ByVal value As String)
            Me.pcod = value
        End Set
    End Property

    ''' <summary>
    ''' pid stays 0 until assigned; nothing in this class rejects 0, because the zero-id check in
    ''' manager_tabella_nazioni applies only to tabella_nazioni.
    ''' </summary>
    Public Property id_anagrafica() As Integer
        Get
            Return Me.pid
        End Get
        Set(ByVal value As Integer)
            Me.pid = value
        End Set
    End Property
    '****************************fine campi database Sian Totale****************************

End Class
