Imports System.Data.OleDb
''' <summary>
''' One article, with each foreign key held next to its description text (categoria, sottocategoria,
''' um, iva, anagrafica, SIAN codes, cultivar, registro). Each pair is set independently, so
''' changing an fk_ value never refreshes its description.
''' </summary>
Public Class model_articoli
    ''' <summary>
    ''' Backs id_prodotto. Integer fields start at 0, so a new instance carries the same key as a
    ''' record whose key really is 0.
    ''' </summary>
    Private pid As Integer
    ''' <summary>
    ''' Backs codice. String fields in this class start as Nothing, not as an empty string. Calling
    ''' a member such as Length on codice before it is set throws a NullReferenceException.
    ''' </summary>
    Private pcod As String
    ''' <summary>
    ''' Backs descrizione, the article's own text. It is distinct from the category, unit, VAT and
    ''' other descrizione_ fields below.
    ''' </summary>
    Private pdesc As String
    ''' <summary>
    ''' Backs fk_idcategoria. Its text lives in pdscat on the next line, and only the
    ''' descrizione_categoria setter changes that text.
    ''' </summary>
    Private pidcat As Integer
    Private pdscat As String
    ''' <summary>
    ''' Backs fk_idsottocategoria. Nothing checks this key against the categoria key in pidcat, so
    ''' any two keys can be stored together.
    ''' </summary>
    Private pidsottcat As Integer
    Private pdssottcat As String
    ''' <summary>
    ''' Backs fk_idum. Its matching text is pdescum, exposed as descrizione_um.
    ''' </summary>
    Private pidum As Integer
    Private pdescum As String
    ''' <summary>
    ''' prezzo_acquistonetto and prezzo_acquistoivato are stored separately. Nothing here derives
    ''' one from the other using iva, so callers must keep all three in step.
    ''' </summary>
    Private pacq_netto As Double
    ''' <summary>
    ''' Backs prezzo_acquistoivato. See the note on pacq_netto for how it stands next to the net
    ''' purchase price and iva.
    ''' </summary>
    Private pacq_iv As Double
    ''' <summary>
    ''' Backs fk_idiva. Its matching text is pdescodiv, exposed as cod_iva rather than under a
    ''' descrizione_ name.
    ''' </summary>
    Private pidiva As Integer
    ''' <summary>
    ''' Backs cod_iva. The field name does not contain the property name, so a search for cod_iva
    ''' will not reach this line.
    ''' </summary>
    Private pdescodiv As String
    ''' <summary>
    ''' Backs fk_idanagrafica. pdenanag holds the denominazione stored with that key.
    ''' </summary>
    Private pidanag As Integer
    Private pdenanag As String
    ''' <summary>
    ''' Backs codice_fornitore, a free String held apart from pidanag. It is never checked against
    ''' the anagrafica key.
    ''' </summary>
    Private pcodfrn As String
    ''' <summary>
    ''' scorta_minima is a Double but riordino is an Integer, so a reorder amount cannot hold a
    ''' fraction. Assigning 2.5 to riordino converts with banker's rounding and stores 2.
    ''' </summary>
    Private pscort As Double
    Private priod As Integer
    ''' <summary>
    ''' String, so barcodes that begin with 0 keep that digit, which a numeric type would drop.
    ''' </summary>
    Private pbarco As String
    ''' <summary>
    ''' Backs annotazione. It is free text, and this class enforces no length limit.
    ''' </summary>
    Private pann As String
    ''' <summary>
    ''' Backs iva as a Double. The setter accepts any value, so this class does not fix whether a
    ''' rate is held as a percentage or as a fraction. Every caller must use the same scale.
    ''' </summary>
    Private piva As Double
    ''' <summary>
    ''' Backs descrizione_iva. This is a second VAT text, next to cod_iva in pdescodiv, and the two
    ''' are set separately.
    ''' </summary>
    Private pdsiv As String
    ''' <summary>
    ''' giacenza and giacenza_cash are two separate quantities. Neither is computed from the other
    ''' in this class.
    ''' </summary>
    Private pgc As Double
    ''' <summary>
    ''' Backs blocca_prezzo. The field starts False until a caller sets it.
    ''' </summary>
    Private pbblocca As Boolean
    ''' <summary>
    ''' Backs prezzo_vendita_netto, a selling price kept apart from the nine numbered price slots
    ''' ppz1 to ppz9.
    ''' </summary>
    Private pvennt As Double
    ''' <summary>
    ''' Backs fk_magazzino. The class holds one warehouse key beside one giacenza and one
    ''' giacenza_cash value.
    ''' </summary>
    Private pfkmag As Integer

    ''' <summary>
    ''' Backs fk_categoria_sian, and pdscatsian holds its text. Both are separate from the code in
    ''' pcodcatsian.
    ''' </summary>
    Private pidcatsian As Integer
    Private pdscatsian As String
    ''' <summary>
    ''' Backs fk_origine_sian, with its text in pdsorsian. Both are separate from the code in
    ''' pcodorsian.
    ''' </summary>
    Private pidorsian As Integer
    Private pdsorsian As String
    ''' <summary>
    ''' Backs id_origine_specifica_sian. Unlike its neighbours, the property uses an id_ prefix, not
    ''' fk_, so a search for fk_ names will miss it.
    ''' </summary>
    Private pidorspsian As Integer
    Private pdsorspsian As String
    ''' <summary>
    ''' All three are Booleans through the shared As clause. They are independent, so any
    ''' combination may be True.
    ''' </summary>
    Private ppspm, pef, pbio As Boolean
    ''' <summary>
    ''' Backs fk_cultivar, and pdscult holds its text. articolo_con_cultivar and
    ''' attiva_ricerca_cultiva are stored without reference to either.
    ''' </summary>
    Private pfkcult As Integer
    Private pdscult As String
    ''' <summary>
    ''' Backs fkregistro. That property name has no underscore after fk, unlike fk_cultivar, and
    ''' callers must spell it that way.
    ''' </summary>
    Private pidreg As Integer
    Private pdsreg As String
    ''' <summary>
    ''' Backs codice_lotto. The field and property names differ.
    ''' </summary>
    Private pcodlottoconf As String
    ''' <summary>
    ''' These four Booleans back lavorazione, conto_terzi, in_conversione and sian. Each starts
    ''' False, and no setter here changes any of the others.
    ''' </summary>
    Private plavorazione As Boolean
    Private pcontoterzi As Boolean
    Private pconv As Boolean
    Private psian As Boolean
    ''' <summary>
    ''' Nine price slots and nine ivato flags share the numbering 1 to 9. The class stores each one
    ''' independently and never adds or removes tax.
    ''' </summary>
    Private ppz1, ppz2, ppz3, ppz4, ppz5, ppz6, ppz7, ppz8, ppz9 As Double
    ''' <summary>
    ''' Backs ivato_1 to ivato_9. Each starts False, and ivato_n is linked to prezzo n only by its
    ''' number.
    ''' </summary>
    Private piv1, piv2, piv3, piv4, piv5, piv6, piv7, piv8, piv9 As Boolean
    ''' <summary>
    ''' Backs descrizione_cmr, a String stored as given.
    ''' </summary>
    Private pdscmr As String
    ''' <summary>
    ''' Backs nomeclatura. The property keeps that spelling, and callers must match it.
    ''' </summary>
    Private pnmcl As String
    ''' <summary>
    ''' Backs ordini. It is a single flag, not a list or count of orders.
    ''' </summary>
    Private pord As Boolean

    ''' <summary>
    ''' Backs peso. The value is stored with no unit and no check for zero or a negative number.
    ''' </summary>
    Private pps As Double

    ''' <summary>
    ''' Backs giacenza_cash, the second stock figure beside pgc.
    ''' </summary>
    Private pgcor As Double

    ''' <summary>
    ''' Backs attiva_ricerca_cultiva. The field name ends in cultivar, but the property name does
    ''' not.
    ''' </summary>
    Private pattiva_ricerca_cultivar As Boolean

    ''' <summary>
    ''' Three separate flags. Nothing ties them to biologico or to the other product flags.
    ''' </summary>
    Private ppredacq, ppreddop, ppredbio As Boolean

    ''' <summary>
    ''' Backs abilita_sottoscorta. Nothing in this class compares giacenza with scorta_minima, so
    ''' setting the flag runs no check by itself.
    ''' </summary>
    Private pabilsottosc As Boolean
    ''' <summary>
    ''' Both Integer. codice_origine_sian and codice_categoria_sian are separate from
    ''' fk_origine_sian and fk_categoria_sian, so setting one pair does not change the other.
    ''' </summary>
    Private pcodorsian, pcodcatsian As Integer

    ''' <summary>
    ''' All three are String because of the shared As clause.
    ''' </summary>
    Private pannata, pscal, pcolr As String

    ''' <summary>
    ''' Backs tipo_listino. It is a String, so any text is accepted, and nothing here limits it to a
    ''' known set of listini.
    ''' </summary>
    Private ptplst As String

    ''' <summary>
    ''' Backs path_articolo. The path is stored as given, with no check that it exists or is well
    ''' formed.
    ''' </summary>
    Private ppathart As String
    ''' <summary>
    ''' Both lines declare Booleans only. The flags are unrelated to each other in this class.
    ''' </summary>
    Private pf2, pf3, pf4, pf5 As Boolean
    ''' <summary>
    ''' These back vocicheiniziano, vocichecontengono and vocichefiniscono, in that order.
    ''' </summary>
    Private pvcin, pvccont, pvcfin As Boolean

    ''' <summary>
    ''' Backs articolo_con_cultivar.
    ''' </summary>
    Private partconculti As String

    ''' <summary>
    ''' A String, not a Boolean, even though it sits next to the cultivar flags.
    ''' </summary>
    Public Property articolo_con_cultivar() As String
        Get
            Return partconculti
        End Get
        Set(ByVal value As String)
            partconculti = value
        End Set
    End Property

    ''' <summary>
    ''' vocicheiniziano, vocichecontengono and vocichefiniscono are separate flags, and more than
    ''' one may be True.
    ''' </summary>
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
    ''' <summary>
    ''' f5, f4, f3 and f2 each read and write one of pf5 to pf2. They have no other effect.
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
    ''' The getter returns exactly the string last assigned, or Nothing if none was.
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
    ''' Any text passes. An unknown listino name is stored without complaint.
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
    ''' Both SIAN codes are Integer. A code written with leading zeros comes back without them,
    ''' unlike barcode, which is a String.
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
    ''' <summary>
    ''' Only stores the flag. Reading it never looks at giacenza or scorta_minima.
    ''' </summary>
    Public Property abilita_sottoscorta() As Boolean
        Get
            Return pabilsottosc
        End Get
        Set(ByVal value As Boolean)
            pabilsottosc = value
        End Set
    End Property
    ''' <summary>
    ''' pred_bio, pred_dop and pred_acqua start False. They are independent of biologico, which is
    ''' held in pbio.
    ''' </summary>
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

    ''' <summary>
    ''' Backed by pattiva_ricerca_cultivar. The property name is spelled differently from its field,
    ''' and callers must use it exactly as written.
    ''' </summary>
    Public Property attiva_ricerca_cultiva() As Boolean
        Get
            Return pattiva_ricerca_cultivar
        End Get
        Set(ByVal value As Boolean)
            pattiva_ricerca_cultivar = value
        End Set
    End Property

    ''' <summary>
    ''' giacenza_cash is a Double with no lower bound. A negative value is stored as given.
    ''' </summary>
    Public Property giacenza_cash() As Double
        Get
            Return pgcor
        End Get
        Set(ByVal value As Double)
            pgcor = value
        End Set
    End Property
    ''' <summary>
    ''' Double, so arithmetic on weights is approximate. For example, 3 × 0.1 gives
    ''' 0.30000000000000004 rather than 0.3.
    ''' </summary>
    Public Property peso() As Double
        Get
            Return pps
        End Get
        Set(ByVal value As Double)
            pps = value
        End Set
    End Property

    ''' <summary>
    ''' Setting ordini adds nothing to any order data. It only changes this flag.
    ''' </summary>
    Public Property ordini() As Boolean
        Get
            Return pord
        End Get
        Set(ByVal value As Boolean)
            pord = value
        End Set
    End Property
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
    ''' The ivato_ properties run from 9 down to 1. Each reads and writes its own piv field and does
    ''' not touch the matching prezzo.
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
    ''' The prezzo properties run from 9 down to 1. Each setter accepts any Double, including zero
    ''' and negatives, and does not look at the matching ivato flag.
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
    ''' sian is only a flag. Setting it to False leaves the SIAN keys, codes and descriptions as
    ''' they were.
    ''' </summary>
    Public Property sian() As Boolean
        Get
            Return psian
        End Get
        Set(ByVal value As Boolean)
            psian = value
        End Set
    End Property
    ''' <summary>
    ''' in_conversione is stored independently of biologico, so both may be True at once.
    ''' </summary>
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
    ''' codice_lotto is backed by pcodlottoconf. A search for the field name will not find the
    ''' property.
    ''' </summary>
    Public Property codice_lotto() As String
        Get
            Return pcodlottoconf
        End Get
        Set(ByVal value As String)
            pcodlottoconf = value
        End Set
    End Property
    ''' <summary>
    ''' This text is stored separately from fkregistro, and changing the key leaves it as it was.
    ''' </summary>
    Public Property descrizione_registro() As String
        Get
            Return pdsreg
        End Get
        Set(ByVal value As String)
            pdsreg = value
        End Set
    End Property
    ''' <summary>
    ''' fkregistro reads 0 until set. 0 is also the Integer default for every other fk_ field here.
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
    ''' <summary>
    ''' biologico is one of the three flags declared together on pbio. Setting it does not change
    ''' pred_bio.
    ''' </summary>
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

    ''' <summary>
    ''' The specific-origin text is stored separately from id_origine_specifica_sian.
    ''' </summary>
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
    ''' <summary>
    ''' fk_origine_sian and codice_origine_sian are distinct Integers. Copying one into the other is
    ''' left to callers.
    ''' </summary>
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

    ''' <summary>
    ''' fk_magazzino reads 0 until set, like the other keys in this class.
    ''' </summary>
    Public Property fk_magazzino() As Integer
        Get
            Return pfkmag
        End Get
        Set(ByVal value As Integer)
            pfkmag = value
        End Set
    End Property

    ''' <summary>
    ''' The net selling price is stored as given. It is not derived from prezzo_acquistonetto, iva
    ''' or any prezzo slot.
    ''' </summary>
    Public Property prezzo_vendita_netto() As Double
        Get
            Return pvennt
        End Get
        Set(ByVal value As Double)
            pvennt = value
        End Set
    End Property
    ''' <summary>
    ''' blocca_prezzo is a plain value. It does not stop the price setters in this class from
    ''' changing anything.
    ''' </summary>
    Public Property blocca_prezzo() As Boolean
        Get
            Return pbblocca
        End Get
        Set(ByVal value As Boolean)
            pbblocca = value
        End Set
    End Property
    ''' <summary>
    ''' giacenza is a Double with no lower bound. A negative stock level is stored without error.
    ''' </summary>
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
    ''' iva is held beside fk_idiva and cod_iva, and the three are not reconciled here.
    ''' </summary>
    Public Property iva() As Double
        Get
            Return piva
        End Get
        Set(ByVal value As Double)
            piva = value
        End Set
    End Property
    ''' <summary>
    ''' annotazione may hold Nothing. Callers that build text from it must allow for that.
    ''' </summary>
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
    ''' riordino accepts negative Integers as well as zero.
    ''' </summary>
    Public Property riordino() As Integer
        Get
            Return priod
        End Get
        Set(ByVal value As Integer)
            priod = value
        End Set
    End Property
    ''' <summary>
    ''' scorta_minima accepts fractions. For example, 1.5 is stored as 1.5, unlike riordino.
    ''' </summary>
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
    ''' <summary>
    ''' Changing the anagrafica key leaves denominazione_anagrafica and codice_fornitore as they
    ''' were.
    ''' </summary>
    Public Property fk_idanagrafica() As Integer
        Get
            Return pidanag
        End Get
        Set(ByVal value As Integer)
            pidanag = value
        End Set
    End Property
    ''' <summary>
    ''' cod_iva reads and writes pdescodiv, the text that goes with fk_idiva.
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

    Public Property prezzo_acquistoivato() As Double
        Get
            Return pacq_iv
        End Get
        Set(ByVal value As Double)
            pacq_iv = value
        End Set
    End Property
    ''' <summary>
    ''' The net purchase price is stored as given. Setting it leaves prezzo_acquistoivato unchanged.
    ''' </summary>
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
    ''' <summary>
    ''' Changing fk_idum leaves descrizione_um holding the text of the previous unit until that is
    ''' set too.
    ''' </summary>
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
    ''' <summary>
    ''' Changing fk_idsottocategoria leaves descrizione_sottocategoria as it was.
    ''' </summary>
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
    ''' Changing fk_idcategoria leaves descrizione_categoria as it was. Set both to keep them in
    ''' step.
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
    ''' <summary>
    ''' codice is stored with no uniqueness or format check, so two instances may carry the same
    ''' code.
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
    ''' The record key. It reads 0 until set.
    ''' </summary>
    Public Property id_prodotto() As Integer
        Get
            Return pid
        End Get
        Set(ByVal value As Integer)
            ' Any Integer is accepted, including negatives. No check ties the key to codice.
            pid = value
        End Set
    End Property
End Class
