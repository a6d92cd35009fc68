''' <summary>
''' Classe che astrae la tabella del codice prodotto
''' </summary>
''' <remarks>
''' Si crea un oggetto di tipo tabella_articoli, si compila le sue proprietà pubbliche per mappare tutti i campi
''' della tabella che si vuole utilizzare.
''' </remarks>
Public Class tabella_articoli
    ''' <summary>
    '''campo Id della tabella articoli
    ''' </summary>
    ''' <remarks>tipo di dato INTEGER PRIMARY KEY</remarks>
    Private pid As Integer

    ''' <summary>
    '''campo Codice della tabella articoli
    ''' </summary>
    ''' <remarks>tipo di dato VARCHAR</remarks>
    Private pcod As String

    ''' <summary>
    '''campo Descrizione della tabella articoli
    ''' </summary>
    ''' <remarks>tipo di dato VARCHAR(250)</remarks>
    Private pdesc As String

    ''' <summary>
    '''campo Chiave esterna categorie
    ''' </summary>
    ''' <remarks>tipo di dato intero</remarks>
    Private pidcat As Integer

    ''' <summary>
    ''' Holds the category description text next to the numeric key in pidcat and is exposed as
    ''' descrizione_categoria. The two are stored separately and no property keeps them in step, so
    ''' setting fk_idcategoria to a new key leaves this text unchanged. Like every String field in
    ''' this class it starts as Nothing rather than an empty string. A VB comparison such as value =
    ''' "" still treats Nothing as equal to "", but calling a method on it, for example Length,
    ''' throws.
    ''' </summary>
    Private pdscat As String

    ''' <summary>
    '''campo Chiave esterna sottocategorie
    ''' </summary>
    ''' <remarks>tipo di dato intero</remarks>
    Private pidsottcat As Integer

    ''' <summary>
    ''' Text partner of pidsottcat, exposed as descrizione_sottocategoria. It is assigned
    ''' independently of the key, so a caller that changes fk_idsottocategoria must set this too if
    ''' the two are read together.
    ''' </summary>
    Private pdssottcat As String
    ''' <summary>
    '''campo Chiave esterna unita_misura
    ''' </summary>
    ''' <remarks>tipo di dato intero</remarks>
    Private pidum As Integer

    ''' <summary>
    ''' Unit-of-measure description exposed as descrizione_um. It follows the same rule as the other
    ''' description fields: no property copies it from, or derives it from, pidum.
    ''' </summary>
    Private pdescum As String
    ''' <summary>
    '''campo Prezzo acquisto netto
    ''' </summary>
    ''' <remarks>tipo di dato double</remarks>
    Private pacq_netto As Double
    ''' <summary>
    '''campo Prezzo acquisto iva
    ''' </summary>
    ''' <remarks>tipo di dato double</remarks>
    Private pacq_iv As Double
    ''' <summary>
    '''campo Chiave esterna codice iva
    ''' </summary>
    ''' <remarks>tipo di dato intero</remarks>
    Private pidiva As Integer

    ''' <summary>
    ''' Backs the property cod_iva, not a property named after a description. It is a String, while
    ''' the separate pidiva holds the Integer key, so the two values can disagree without any error.
    ''' </summary>
    Private pdescodiv As String
    ''' <summary>
    '''campo Chiave esterna codice anagrafica
    ''' </summary>
    ''' <remarks>tipo di dato intero</remarks>
    Private pidanag As Integer
    ''' <summary>
    ''' Backs denominazione_anagrafica and is set independently of pidanag, which is exposed as
    ''' fk_idanagrafica.
    ''' </summary>
    Private pdenanag As String
    ''' <summary>
    '''campo Codice fornitore
    ''' </summary>
    ''' <remarks>tipo di dato stringa</remarks>
    Private pcodfrn As String
    ''' <summary>
    '''campo Scorta minima
    ''' </summary>
    ''' <remarks>tipo di dato double</remarks>
    Private pscort As Double
    ''' <summary>
    '''campo Riordino
    ''' </summary>
    ''' <remarks>tipo di dato intero</remarks>
    Private priod As Integer
    ''' <summary>
    '''campo Barcode
    ''' </summary>
    ''' <remarks>tipo di dato stringa</remarks>
    Private pbarco As String
    ''' <summary>
    '''campo Annotazione
    ''' </summary>
    ''' <remarks>tipo di dato stringa</remarks>
    Private pann As String
    ''' <summary>
    ''' piva is a Double exposed as iva, distinct from the Integer key pidiva and from the String
    ''' fields behind cod_iva and descrizione_iva. None of these four is computed from another, so
    ''' the caller must set each one it needs.
    ''' </summary>
    Private piva As Double
    Private pdsiv As String
    ''' <summary>
    ''' pgc backs giacenza and is separate from pgcor further down, which backs giacenza_cash. No
    ''' property sums, compares or copies the two quantities.
    ''' </summary>
    Private pgc As Double
    ''' <summary>
    ''' pbblocca, exposed as blocca_prezzo, is only stored here. Nothing in this class stops the
    ''' price setters from running while it is True, so any locking must be enforced by the code
    ''' that reads it.
    ''' </summary>
    Private pbblocca As Boolean
    ''' <summary>
    ''' pvennt holds the value of prezzo_vendita_netto. It is not derived from prezzo1 to prezzo9 or
    ''' from iva; it keeps whatever was last assigned, and it is 0 on a new object.
    ''' </summary>
    Private pvennt As Double
    Private pfkmag As Integer


    ''' <summary>
    ''' The SIAN-named values come as Integer keys with String descriptions for category, origin and
    ''' specific origin. Two more Integers, pcodcatsian and pcodorsian, are declared further down.
    ''' No property links a key to its code or to its description.
    ''' </summary>
    Private pidcatsian As Integer
    Private pdscatsian As String
    Private pidorsian As Integer
    Private pdsorsian As String
    Private pidorspsian As Integer
    Private pdsorspsian As String
    ''' <summary>
    ''' Every Boolean field in this class defaults to False, so a freshly created object reports
    ''' each of these flags as off until a caller sets it.
    ''' </summary>
    Private ppspm As Boolean
    Private pef As Boolean
    Private pbio As Boolean
    Private pfkcult As Integer
    Private pdscult As String
    Private pidreg As Integer
    Private pdsreg As String
    Private pcodlottoconf As String
    Private plavorazione As Boolean
    Private pcontoterzi As Boolean
    Private pconv As Boolean
    Private psian As Boolean
    ''' <summary>
    ''' The class has nine price slots, ppz1 to ppz9, and nine flags, piv1 to piv9, whose properties
    ''' share numbering as prezzoN and ivato_N. The class does not tie them: setting prezzo3 to 12.5
    ''' leaves ivato_3 False, and no property applies iva to any slot.
    ''' </summary>
    Private ppz1 As Double
    Private ppz2 As Double
    Private ppz3 As Double
    Private ppz4 As Double
    Private ppz5 As Double
    Private ppz6 As Double
    Private ppz7 As Double
    Private ppz8 As Double
    Private ppz9 As Double
    Private piv1 As Boolean
    Private piv2 As Boolean
    Private piv3 As Boolean
    Private piv4 As Boolean
    Private piv5 As Boolean
    Private piv6 As Boolean
    Private piv7 As Boolean
    Private piv8 As Boolean
    Private piv9 As Boolean
    ''' <summary>
    ''' pdscmr backs descrizione_cmr and pnmcl backs nomeclatura. Both are free text with no length
    ''' limit enforced here.
    ''' </summary>
    Private pdscmr As String
    Private pnmcl As String
    Private pord As Boolean
    ''' <summary>
    ''' pps backs peso and pgcor backs giacenza_cash. Both are Double and accept any value,
    ''' including negatives and zero.
    ''' </summary>
    Private pps As Double
    Private pgcor As Double

    ''' <summary>
    ''' Backs the property attiva_ricerca_cultiva, whose name is spelled differently from the field,
    ''' so a rename must search for both spellings.
    ''' </summary>
    Private pattiva_ricerca_cultivar As Boolean

    ''' <summary>
    ''' These are three independent flags behind pred_acqua, pred_dop and pred_bio. Setting one does
    ''' not clear the others, so all three can be True at the same time.
    ''' </summary>
    Private ppredacq As Boolean
    Private ppreddop As Boolean
    Private ppredbio As Boolean

    Private pabilsottosc As Boolean
    ''' <summary>
    ''' These Integer codes are separate from the keys pidorsian and pidcatsian above. Code 5 and
    ''' key 5 may coexist, or differ, without any check.
    ''' </summary>
    Private pcodorsian As Integer
    Private pcodcatsian As Integer

    ''' <summary>
    ''' pannata, pscal and pcolr back annata, scalarino and colore. They are plain strings, so a
    ''' value such as an annata is not parsed or validated as a number.
    ''' </summary>
    Private pannata As String
    Private pscal As String
    Private pcolr As String

    Private ptplst As String

    ''' <summary>
    ''' ppathart stores a path exactly as given, including Nothing. Nothing here checks that it
    ''' exists or is well formed.
    ''' </summary>
    Private ppathart As String

    ''' <summary>
    ''' Four Booleans, pf2 to pf5, each backing the property with the same digit. There is no pf1
    ''' field or f1 property in this class.
    ''' </summary>
    Private pf2 As Boolean
    Private pf3 As Boolean
    Private pf4 As Boolean
    Private pf5 As Boolean

    ''' <summary>
    ''' f5 down to f2 are declared in descending order. Each reads and writes only its own field,
    ''' with no side effect on the others.
    ''' </summary>
    Public Property f5() As Boolean
        Get
            Return pf5
        End Get
        Set(ByVal value As Boolean)
            pf5 = value
        End Set
    End Property
    Public Property f4() As Boolean
        Get
            Return pf4
        End Get
        Set(ByVal value As Boolean)
            pf4 = value
        End Set
    End Property
    Public Property f3() As Boolean
        Get
            Return pf3
        End Get
        Set(ByVal value As Boolean)
            pf3 = value
        End Set
    End Property
    Public Property f2() As Boolean
        Get
            Return pf2
        End Get
        Set(ByVal value As Boolean)
            pf2 = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns exactly what was last assigned. A caller that builds a file path from it
    ''' should guard against the Nothing default.
    ''' </summary>
    Public Property path_articolo() As String
        Get
            Return ppathart
        End Get
        Set(ByVal value As String)
            ppathart = value
        End Set
    End Property
    ''' <summary>
    ''' tipo_listino is a free string. The class does not map it to any of the prezzo1 to prezzo9
    ''' slots.
    ''' </summary>
    Public Property tipo_listino() As String
        Get
            Return ptplst
        End Get
        Set(ByVal value As String)
            ptplst = value
        End Set
    End Property

    Public Property colore() As String
        Get
            Return pcolr
        End Get
        Set(ByVal value As String)
            pcolr = value
        End Set
    End Property
    Public Property scalarino() As String
        Get
            Return pscal
        End Get
        Set(ByVal value As String)
            pscal = value
        End Set
    End Property
    Public Property annata() As String
        Get
            Return pannata
        End Get
        Set(ByVal value As String)
            pannata = value
        End Set
    End Property
    ''' <summary>
    ''' codice_categoria_sian reads pcodcatsian, not pidcatsian. fk_categoria_sian is the property
    ''' for pidcatsian.
    ''' </summary>
    Public Property codice_categoria_sian() As Integer
        Get
            Return pcodcatsian
        End Get
        Set(ByVal value As Integer)
            pcodcatsian = value
        End Set
    End Property

    Public Property codice_origine_sian() As Integer
        Get
            Return pcodorsian
        End Get
        Set(ByVal value As Integer)
            pcodorsian = value
        End Set
    End Property

    Public Property abilita_sottoscorta() As Boolean
        Get
            Return pabilsottosc
        End Get
        Set(ByVal value As Boolean)
            pabilsottosc = value
        End Set
    End Property

    Public Property pred_bio() As Boolean
        Get
            Return ppredbio
        End Get
        Set(ByVal value As Boolean)
            ppredbio = value
        End Set
    End Property

    Public Property pred_dop() As Boolean
        Get
            Return ppreddop
        End Get
        Set(ByVal value As Boolean)
            ppreddop = value
        End Set
    End Property

    Public Property pred_acqua() As Boolean
        Get
            Return ppredacq
        End Get
        Set(ByVal value As Boolean)
            ppredacq = value
        End Set
    End Property

    Public Property attiva_ricerca_cultiva() As Boolean
        Get
            Return pattiva_ricerca_cultivar
        End Get
        Set(ByVal value As Boolean)
            pattiva_ricerca_cultivar = value
        End Set
    End Property

    ''' <summary>
    ''' giacenza_cash returns pgcor, while giacenza returns pgc. Mixing up the two properties reads
    ''' the other stock figure.
    ''' </summary>
    Public Property giacenza_cash() As Double
        Get
            Return pgcor
        End Get
        Set(ByVal value As Double)
            pgcor = value
        End Set
    End Property


    Public Property peso() As Double
        Get
            Return pps
        End Get
        Set(ByVal value As Double)
            pps = value
        End Set
    End Property

    Public Property ordini() As Boolean
        Get
            Return pord
        End Get
        Set(ByVal value As Boolean)
            pord = value
        End Set
    End Property
    ''' <summary>
    ''' The property name is spelled nomeclatura. Callers that bind by name, for example through
    ''' data binding or reflection, must use this exact spelling.
    ''' </summary>
    Public Property nomeclatura() As String
        Get
            Return pnmcl
        End Get
        Set(ByVal value As String)
            pnmcl = value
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
    ''' <summary>
    ''' ivato_9 and the other ivato_N flags are set independently of iva and of the matching
    ''' prezzoN, as the fields above show.
    ''' </summary>
    Public Property ivato_9() As Boolean
        Get
            Return piv9
        End Get
        Set(ByVal value As Boolean)
            piv9 = value
        End Set
    End Property
    Public Property ivato_8() As Boolean
        Get
            Return piv8
        End Get
        Set(ByVal value As Boolean)
            piv8 = value
        End Set
    End Property

    Public Property ivato_7() As Boolean
        Get
            Return piv7
        End Get
        Set(ByVal value As Boolean)
            piv7 = value
        End Set
    End Property

    Public Property ivato_6() As Boolean
        Get
            Return piv6
        End Get
        Set(ByVal value As Boolean)
            piv6 = value
        End Set
    End Property

    Public Property ivato_5() As Boolean
        Get
            Return piv5
        End Get
        Set(ByVal value As Boolean)
            piv5 = value
        End Set
    End Property

    Public Property ivato_4() As Boolean
        Get
            Return piv4
        End Get
        Set(ByVal value As Boolean)
            piv4 = value
        End Set
    End Property

    Public Property ivato_3() As Boolean
        Get
            Return piv3
        End Get
        Set(ByVal value As Boolean)
            piv3 = value
        End Set
    End Property
    Public Property ivato_2() As Boolean
        Get
            Return piv2
        End Get
        Set(ByVal value As Boolean)
            piv2 = value
        End Set
    End Property
    Public Property ivato_1() As Boolean
        Get
            Return piv1
        End Get
        Set(ByVal value As Boolean)
            piv1 = value
        End Set
    End Property

    ''' <summary>
    ''' The prices are binary Double, so storing 0.1 + 0.2 here reads back as 0.30000000000000004,
    ''' not 0.3. Equality tests on prices therefore need rounding first.
    ''' </summary>
    Public Property prezzo9() As Double
        Get
            Return ppz9
        End Get
        Set(ByVal value As Double)
            ppz9 = value
        End Set
    End Property
    Public Property prezzo8() As Double
        Get
            Return ppz8
        End Get
        Set(ByVal value As Double)
            ppz8 = value
        End Set
    End Property

    Public Property prezzo7() As Double
        Get
            Return ppz7
        End Get
        Set(ByVal value As Double)
            ppz7 = value
        End Set
    End Property
    Public Property prezzo6() As Double
        Get
            Return ppz6
        End Get
        Set(ByVal value As Double)
            ppz6 = value
        End Set
    End Property
    Public Property prezzo5() As Double
        Get
            Return ppz5
        End Get
        Set(ByVal value As Double)
            ppz5 = value
        End Set
    End Property
    Public Property prezzo4() As Double
        Get
            Return ppz4
        End Get
        Set(ByVal value As Double)
            ppz4 = value
        End Set
    End Property
    Public Property prezzo3() As Double
        Get
            Return ppz3
        End Get
        Set(ByVal value As Double)
            ppz3 = value
        End Set
    End Property
    Public Property prezzo2() As Double
        Get
            Return ppz2
        End Get
        Set(ByVal value As Double)
            ppz2 = value
        End Set
    End Property

    Public Property prezzo1() As Double
        Get
            Return ppz1
        End Get
        Set(ByVal value As Double)
            ppz1 = value
        End Set
    End Property

    ''' <summary>
    ''' The sian flag is stored separately from the SIAN keys and codes. Leaving it False does not
    ''' clear fk_categoria_sian or the other SIAN fields.
    ''' </summary>
    Public Property sian() As Boolean
        Get
            Return psian
        End Get
        Set(ByVal value As Boolean)
            psian = value
        End Set
    End Property

    Public Property in_conversione() As Boolean
        Get
            Return pconv
        End Get
        Set(ByVal value As Boolean)
            pconv = value
        End Set
    End Property

    Public Property conto_terzi() As Boolean
        Get
            Return pcontoterzi
        End Get
        Set(ByVal value As Boolean)
            pcontoterzi = value
        End Set
    End Property
    Public Property lavorazione() As Boolean
        Get
            Return plavorazione
        End Get
        Set(ByVal value As Boolean)
            plavorazione = value
        End Set
    End Property
    ''' <summary>
    ''' codice_lotto reads and writes pcodlottoconf. The property name and the field name differ.
    ''' </summary>
    Public Property codice_lotto() As String
        Get
            Return pcodlottoconf
        End Get
        Set(ByVal value As String)
            pcodlottoconf = value
        End Set
    End Property
    Public Property descrizione_registro() As String
        Get
            Return pdsreg
        End Get
        Set(ByVal value As String)
            pdsreg = value
        End Set
    End Property

    ''' <summary>
    ''' fkregistro pairs with descrizione_registro, but the two are assigned separately. Its default
    ''' of 0 cannot be told apart from an explicit key of 0.
    ''' </summary>
    Public Property fkregistro() As Integer
        Get
            Return pidreg
        End Get
        Set(ByVal value As Integer)
            pidreg = value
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

    Public Property biologico() As Boolean
        Get
            Return pbio
        End Get
        Set(ByVal value As Boolean)
            pbio = value
        End Set
    End Property

    Public Property estratto_a_freddo() As Boolean
        Get
            Return pef
        End Get
        Set(ByVal value As Boolean)
            pef = value
        End Set
    End Property

    Public Property prima_spremitura() As Boolean
        Get
            Return ppspm
        End Get
        Set(ByVal value As Boolean)
            ppspm = value
        End Set
    End Property
    Public Property descrizione_origine_specifica_sian() As String
        Get
            Return pdsorspsian
        End Get
        Set(ByVal value As String)
            pdsorspsian = value
        End Set
    End Property

    Public Property id_origine_specifica_sian() As Integer
        Get
            Return pidorspsian
        End Get
        Set(ByVal value As Integer)
            pidorspsian = value
        End Set
    End Property
    Public Property descrizione_origine_sian() As String
        Get
            Return pdsorsian
        End Get
        Set(ByVal value As String)
            pdsorsian = value
        End Set
    End Property
    Public Property fk_origine_sian() As Integer
        Get
            Return pidorsian
        End Get
        Set(ByVal value As Integer)
            pidorsian = value
        End Set
    End Property

    Public Property descrizione_categoria_sian() As String
        Get
            Return pdscatsian
        End Get
        Set(ByVal value As String)
            pdscatsian = value
        End Set
    End Property


    Public Property fk_categoria_sian() As Integer
        Get
            Return pidcatsian
        End Get
        Set(ByVal value As Integer)
            pidcatsian = value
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
    ''' prezzo_vendita_netto is kept apart from prezzo_acquistonetto. No margin or markup is
    ''' computed between them.
    ''' </summary>
    Public Property prezzo_vendita_netto() As Double
        Get
            Return pvennt
        End Get
        Set(ByVal value As Double)
            pvennt = value
        End Set
    End Property

    Public Property blocca_prezzo() As Boolean
        Get
            Return pbblocca
        End Get
        Set(ByVal value As Boolean)
            pbblocca = value
        End Set
    End Property
    Public Property giacenza() As Double
        Get
            Return pgc
        End Get
        Set(ByVal value As Double)
            pgc = value
        End Set
    End Property
    Public Property descrizione_iva() As String
        Get
            Return pdsiv
        End Get
        Set(ByVal value As String)
            pdsiv = value
        End Set
    End Property

    ''' <summary>
    ''' iva is stored, not applied. Setting iva to 22 and prezzo_acquistonetto to 100 leaves
    ''' prezzo_acquistoivato at 0, and a caller wanting 122 must compute and assign it.
    ''' </summary>
    Public Property iva() As Double
        Get
            Return piva
        End Get
        Set(ByVal value As Double)
            piva = value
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


    Public Property barcode() As String
        Get
            Return pbarco
        End Get
        Set(ByVal value As String)
            pbarco = value
        End Set
    End Property
    ''' <summary>
    ''' riordino is an Integer while scorta_minima is a Double. Under Option Strict Off, assigning a
    ''' Double here rounds half to even: 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Public Property riordino() As Integer
        Get
            Return priod
        End Get
        Set(ByVal value As Integer)
            priod = value
        End Set
    End Property
    Public Property scorta_minima() As Double
        Get
            Return pscort
        End Get
        Set(ByVal value As Double)
            pscort = value
        End Set
    End Property
    Public Property codice_fornitore() As String
        Get
            Return pcodfrn
        End Get
        Set(ByVal value As String)
            pcodfrn = value
        End Set
    End Property
    Public Property denominazione_anagrafica() As String
        Get
            Return pdenanag
        End Get
        Set(ByVal value As String)
            pdenanag = value
        End Set
    End Property
    Public Property fk_idanagrafica() As Integer
        Get
            Return pidanag
        End Get
        Set(ByVal value As Integer)
            pidanag = value
        End Set
    End Property
    ''' <summary>
    ''' cod_iva returns pdescodiv, a String. It is not the Integer key, which is fk_idiva.
    ''' </summary>
    Public Property cod_iva() As String
        Get
            Return pdescodiv
        End Get
        Set(ByVal value As String)
            pdescodiv = value
        End Set
    End Property

    Public Property fk_idiva() As Integer
        Get
            Return pidiva
        End Get
        Set(ByVal value As Integer)
            pidiva = value
        End Set
    End Property


    ''' <summary>
    ''' The gross purchase price is never derived from prezzo_acquistonetto and iva. Both purchase
    ''' prices keep whatever was last assigned.
    ''' </summary>
    Public Property prezzo_acquistoivato() As Double
        Get
            Return pacq_iv
        End Get
        Set(ByVal value As Double)
            pacq_iv = value
        End Set
    End Property
    Public Property prezzo_acquistonetto() As Double
        Get
            Return pacq_netto
        End Get
        Set(ByVal value As Double)
            pacq_netto = value
        End Set
    End Property
    Public Property descrizione_um() As String
        Get
            Return pdescum
        End Get
        Set(ByVal value As String)
            pdescum = value
        End Set
    End Property
    Public Property fk_idum() As Integer
        Get
            Return pidum
        End Get
        Set(ByVal value As Integer)
            pidum = value
        End Set
    End Property
    Public Property descrizione_sottocategoria() As String
        Get
            Return pdssottcat
        End Get
        Set(ByVal value As String)
            pdssottcat = value
        End Set
    End Property
    Public Property fk_idsottocategoria() As Integer
        Get
            Return pidsottcat
        End Get
        Set(ByVal value As Integer)
            pidsottcat = value
        End Set
    End Property
    Public Property descrizione_categoria() As String
        Get
            Return pdscat
        End Get
        Set(ByVal value As String)
            pdscat = value
        End Set
    End Property
    ''' <summary>
    ''' The default key is 0, so an object whose category was never set reads the same as one with
    ''' category key 0.
    ''' </summary>
    Public Property fk_idcategoria() As Integer
        Get
            Return pidcat
        End Get
        Set(ByVal value As Integer)
            pidcat = value
        End Set
    End Property

    Public Property descrizione() As String
        Get
            Return pdesc
        End Get
        Set(ByVal value As String)
            pdesc = value
        End Set
    End Property
    Public Property codice() As String
        Get
            Return pcod
        End Get
        Set(ByVal value As String)
            pcod = value
        End Set
    End Property
    ''' <summary>
    ''' id_prodotto backs pid, documented above as the table's INTEGER PRIMARY KEY. It defaults to 0
    ''' until a caller assigns an id.
    ''' </summary>
    Public Property id_prodotto() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            pid = value
        End Set
    End Property

End Class
