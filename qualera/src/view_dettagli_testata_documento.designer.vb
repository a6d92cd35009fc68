Partial Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla utilizzando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_dettagli_testata_documento))
        Me.txtlettera = New System.Windows.Forms.ComboBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.txtdtop = New System.Windows.Forms.TextBox()
        Me.cmblistamagazzini = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.txtdatadocumento = New System.Windows.Forms.TextBox()
        Me.txttipodoc = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtnum = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmblistino = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtanagrafica = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnstampa = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripSplitButton()
        Me.RigoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RigoNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RigoBarcodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RigoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripSplitButton()
        Me.RigoScontoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RigoProvvigioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btlnote = New System.Windows.Forms.ToolStripButton()
        Me.btnlotti = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnarticoli = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnrecipiente = New System.Windows.Forms.ToolStripButton()
        Me.tlstipopedane = New System.Windows.Forms.ToolStripButton()
        Me.btnimb = New System.Windows.Forms.ToolStripButton()
        Me.tlsannata = New System.Windows.Forms.ToolStripButton()
        Me.btnaliquote = New System.Windows.Forms.ToolStripButton()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ImportaDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FruttiPendentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TXTDaOrdiniToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TXTCeDiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XMLDatiFatturaEArticoliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaDocumentiRaggruppatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStriptxtriford = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DataGridView1 = New qualera.custom_grid()
        Me.idrigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.barcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fklotto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dsimballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkimballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkimb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.um = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkregistro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colli1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totcolli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.peso_lrd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.psnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prezzoivato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.importo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkiva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descrizione_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imposta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nota = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.sian = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fknom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.contcolli = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.pzacq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pzord = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.utl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.utilpercrg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ntrg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.importoAcq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.psntca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pslrdcas = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.poszn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.targa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fktestataddt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rigoddt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annoddt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ltrec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.giacenzatemp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkped = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoped = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.taglia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.confz = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.fksottoimballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lottorec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NacsodiColonneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LottoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecipienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsnascum = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsnasccolli = New System.Windows.Forms.ToolStripMenuItem()
        Me.PesoLordoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConteggioPerColliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CausaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImballoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PedaneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrezzoAcqToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrezzoOrdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoteRigoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PosizioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.nasccodice = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicaRigoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaLottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreaNuovoLottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreaNuovoImballoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreaNuovoArticoloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaricavariantiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneraNumeroDiPosizioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaCertificatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SottoimballoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.chkopp = New System.Windows.Forms.CheckBox()
        Me.chkvarianti = New System.Windows.Forms.CheckBox()
        Me.chklotti = New System.Windows.Forms.CheckBox()
        Me.txtbarcode = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.chknoimballi = New System.Windows.Forms.CheckBox()
        Me.chknolotti = New System.Windows.Forms.CheckBox()
        Me.chkcolli = New System.Windows.Forms.CheckBox()
        Me.chkpziv = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.btncercaanag = New System.Windows.Forms.Button()
        Me.btnagganag = New System.Windows.Forms.Button()
        Me.txttrasportatore = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel20 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtpedanedate = New System.Windows.Forms.TextBox()
        Me.txtpedanerese = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.txttrasp2 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel24 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.btndataora = New System.Windows.Forms.Button()
        Me.txtdataora = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtcolli = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtpeso = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnaggtrasporto = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btnaggporto = New System.Windows.Forms.Button()
        Me.cmbaspetto = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbcausale = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbporto = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnlista_listino = New System.Windows.Forms.Button()
        Me.btnaggcausale = New System.Windows.Forms.Button()
        Me.cmbtrasporto = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btnaggaspetto = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtmot = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtrimorchio = New System.Windows.Forms.TextBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.btntotcoliipeso = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovopag = New System.Windows.Forms.ToolStripButton()
        Me.btneliminapag = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.dtgridpag = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.scadenza = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.saldata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.salda = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.modalita = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.risorsa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.commento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkrisorsa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btnaggbanca = New System.Windows.Forms.Button()
        Me.cmbpagamenti = New System.Windows.Forms.ComboBox()
        Me.btnaggtppag = New System.Windows.Forms.Button()
        Me.cmbbanca = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtpos = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txttrasb = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtannotazionecontratto = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnaggironacmr = New System.Windows.Forms.Button()
        Me.txtcmr = New System.Windows.Forms.TextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtluogopartz = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel22 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtdest = New System.Windows.Forms.TextBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtfilefe = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtannotazionedoc = New System.Windows.Forms.TextBox()
        Me.txtannotazioneanagrafica = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtprovdest = New System.Windows.Forms.TextBox()
        Me.txtdenominazione = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtcittadest = New System.Windows.Forms.TextBox()
        Me.txtindirizzo = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtcapdest = New System.Windows.Forms.TextBox()
        Me.txtcap = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtinddest = New System.Windows.Forms.TextBox()
        Me.txtcitta = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtdendest = New System.Windows.Forms.TextBox()
        Me.txtprov = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cmbindagg = New System.Windows.Forms.ComboBox()
        Me.txtpiva = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtcodfisc = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtagente = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtcontatti = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel23 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtdsfondo = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.chkaggio = New System.Windows.Forms.CheckBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.datagridarticolimancanti = New qualera.custom_grid()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.chkstampariferimenti = New System.Windows.Forms.CheckBox()
        Me.dtgridddt = New qualera.custom_grid()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbtipocassa = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.cmbtiporitenuta = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtrifamministrativo = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.cmbcauspagrit = New System.Windows.Forms.ComboBox()
        Me.cmbaliquotacassa = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtpercaliqcassa = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtritena = New System.Windows.Forms.TextBox()
        Me.txttotrtacc = New System.Windows.Forms.TextBox()
        Me.txtpercimprit = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txttotaleenasarco = New System.Windows.Forms.TextBox()
        Me.txtpercenasarco = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtivacassa = New System.Windows.Forms.TextBox()
        Me.txtfkivacassa = New System.Windows.Forms.TextBox()
        Me.txtcodiceivacassa = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel21 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtpercritsuimp = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtritacc = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.txtdataprot = New System.Windows.Forms.TextBox()
        Me.txtnumprot = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.txtimpbollo = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.cmbesigibilita = New System.Windows.Forms.ComboBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.chkcescomm = New System.Windows.Forms.CheckBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.chkdi = New System.Windows.Forms.CheckBox()
        Me.txtutileperclist = New System.Windows.Forms.TextBox()
        Me.txtutilelist = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.totacqlistino = New System.Windows.Forms.TextBox()
        Me.chkscimp = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtsconto_fattura = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkevaso = New System.Windows.Forms.CheckBox()
        Me.chkpgm = New System.Windows.Forms.CheckBox()
        Me.txttotacq = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtutileperc = New System.Windows.Forms.TextBox()
        Me.txtutile = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txttotsc = New System.Windows.Forms.TextBox()
        Me.txttotale_documento = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txttotale = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtabbuono = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txttotale_iva = New System.Windows.Forms.TextBox()
        Me.txttotimponibile = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnmag = New System.Windows.Forms.Button()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtallegato = New System.Windows.Forms.TextBox()
        Me.btnallegtaodoc = New System.Windows.Forms.Button()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel20.SuspendLayout()
        Me.TableLayoutPanel24.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.dtgridpag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel22.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.TableLayoutPanel23.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        CType(Me.datagridarticolimancanti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.dtgridddt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel21.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtlettera
        '
        Me.txtlettera.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtlettera.FormattingEnabled = True
        Me.txtlettera.Location = New System.Drawing.Point(1094, 26)
        Me.txtlettera.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtlettera.Name = "txtlettera"
        Me.txtlettera.Size = New System.Drawing.Size(60, 23)
        Me.txtlettera.TabIndex = 57
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(911, 5)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(55, 15)
        Me.LinkLabel2.TabIndex = 55
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Data Op."
        '
        'txtdtop
        '
        Me.txtdtop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdtop.Location = New System.Drawing.Point(911, 26)
        Me.txtdtop.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtdtop.Name = "txtdtop"
        Me.txtdtop.Size = New System.Drawing.Size(98, 21)
        Me.txtdtop.TabIndex = 54
        '
        'cmblistamagazzini
        '
        Me.cmblistamagazzini.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmblistamagazzini.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblistamagazzini.FormattingEnabled = True
        Me.cmblistamagazzini.Location = New System.Drawing.Point(165, 26)
        Me.cmblistamagazzini.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.cmblistamagazzini.Name = "cmblistamagazzini"
        Me.cmblistamagazzini.Size = New System.Drawing.Size(160, 23)
        Me.cmblistamagazzini.TabIndex = 52
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(165, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 15)
        Me.Label2.TabIndex = 51
        Me.Label2.Text = "Magazzino"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(810, 5)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(33, 15)
        Me.LinkLabel1.TabIndex = 28
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Data"
        '
        'txtdatadocumento
        '
        Me.txtdatadocumento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdatadocumento.Location = New System.Drawing.Point(810, 26)
        Me.txtdatadocumento.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtdatadocumento.Name = "txtdatadocumento"
        Me.txtdatadocumento.ReadOnly = True
        Me.txtdatadocumento.Size = New System.Drawing.Size(95, 21)
        Me.txtdatadocumento.TabIndex = 27
        '
        'txttipodoc
        '
        Me.txttipodoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttipodoc.Location = New System.Drawing.Point(3, 26)
        Me.txttipodoc.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txttipodoc.Name = "txttipodoc"
        Me.txttipodoc.ReadOnly = True
        Me.txttipodoc.Size = New System.Drawing.Size(156, 21)
        Me.txttipodoc.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 5)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 15)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Tipo documento"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(1094, 5)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Lettera"
        '
        'txtnum
        '
        Me.txtnum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnum.Location = New System.Drawing.Point(1015, 26)
        Me.txtnum.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtnum.Name = "txtnum"
        Me.txtnum.Size = New System.Drawing.Size(73, 21)
        Me.txtnum.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(1015, 5)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 15)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "N.°"
        '
        'cmblistino
        '
        Me.cmblistino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmblistino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblistino.FormattingEnabled = True
        Me.cmblistino.Location = New System.Drawing.Point(630, 26)
        Me.cmblistino.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.cmblistino.Name = "cmblistino"
        Me.cmblistino.Size = New System.Drawing.Size(174, 23)
        Me.cmblistino.TabIndex = 19
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(630, 5)
        Me.Label18.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 15)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Listino"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtanagrafica
        '
        Me.txtanagrafica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtanagrafica.Location = New System.Drawing.Point(368, 26)
        Me.txtanagrafica.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtanagrafica.Name = "txtanagrafica"
        Me.txtanagrafica.ReadOnly = True
        Me.txtanagrafica.Size = New System.Drawing.Size(256, 21)
        Me.txtanagrafica.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(368, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Anagrafica"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnstampa, Me.ToolStripLabel1, Me.ToolStripSeparator4, Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripSeparator7, Me.ToolStripButton10})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip2.Size = New System.Drawing.Size(1207, 39)
        Me.ToolStrip2.TabIndex = 50
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btnstampa
        '
        Me.btnstampa.Image = CType(resources.GetObject("btnstampa.Image"), System.Drawing.Image)
        Me.btnstampa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnstampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnstampa.Name = "btnstampa"
        Me.btnstampa.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnstampa.Size = New System.Drawing.Size(93, 36)
        Me.btnstampa.Text = "Stampa"
        Me.btnstampa.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(0, 36)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(70, 36)
        Me.ToolStripButton2.Text = "Salva"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(111, 36)
        Me.ToolStripButton4.Text = "Salva/Nuovo"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(81, 36)
        Me.ToolStripButton6.Text = "Info N°"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.ToolStripButton6.Visible = False
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(6, 39)
        Me.ToolStripButton8.Visible = False
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(82, 36)
        Me.ToolStripButton9.Text = "Elimina"
        Me.ToolStripButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        Me.ToolStripSeparator7.Visible = False
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(63, 36)
        Me.ToolStripButton10.Text = "Esci"
        Me.ToolStripButton10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripButton10.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.ToolStripButton3, Me.btlnote, Me.btnlotti, Me.ToolStripSeparator1, Me.btnarticoli, Me.ToolStripSeparator2, Me.btnrecipiente, Me.tlstipopedane, Me.btnimb, Me.tlsannata, Me.btnaliquote, Me.btnelimina, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.ToolStripLabel2, Me.ToolStriptxtriford, Me.ToolStripSeparator5})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 371)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1193, 38)
        Me.ToolStrip1.TabIndex = 49
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuovo
        '
        Me.btnnuovo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RigoToolStripMenuItem1, Me.RigoNoteToolStripMenuItem, Me.RigoBarcodeToolStripMenuItem, Me.RigoToolStripMenuItem})
        Me.btnnuovo.Image = CType(resources.GetObject("btnnuovo.Image"), System.Drawing.Image)
        Me.btnnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnuovo.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnnuovo.Name = "btnnuovo"
        Me.btnnuovo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnnuovo.Size = New System.Drawing.Size(69, 35)
        Me.btnnuovo.Text = "Nuovo"
        Me.btnnuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RigoToolStripMenuItem1
        '
        Me.RigoToolStripMenuItem1.Name = "RigoToolStripMenuItem1"
        Me.RigoToolStripMenuItem1.Size = New System.Drawing.Size(144, 22)
        Me.RigoToolStripMenuItem1.Text = "Rigo"
        '
        'RigoNoteToolStripMenuItem
        '
        Me.RigoNoteToolStripMenuItem.Name = "RigoNoteToolStripMenuItem"
        Me.RigoNoteToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.RigoNoteToolStripMenuItem.Text = "Rigo Note"
        '
        'RigoBarcodeToolStripMenuItem
        '
        Me.RigoBarcodeToolStripMenuItem.Name = "RigoBarcodeToolStripMenuItem"
        Me.RigoBarcodeToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.RigoBarcodeToolStripMenuItem.Text = "Rigo Barcode"
        '
        'RigoToolStripMenuItem
        '
        Me.RigoToolStripMenuItem.Name = "RigoToolStripMenuItem"
        Me.RigoToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.RigoToolStripMenuItem.Text = "Rigo Causale"
        Me.RigoToolStripMenuItem.Visible = False
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RigoScontoToolStripMenuItem, Me.RigoProvvigioneToolStripMenuItem})
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(60, 35)
        Me.ToolStripButton3.Text = "Rigo %"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'RigoScontoToolStripMenuItem
        '
        Me.RigoScontoToolStripMenuItem.Name = "RigoScontoToolStripMenuItem"
        Me.RigoScontoToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.RigoScontoToolStripMenuItem.Text = "Sconto"
        '
        'RigoProvvigioneToolStripMenuItem
        '
        Me.RigoProvvigioneToolStripMenuItem.Name = "RigoProvvigioneToolStripMenuItem"
        Me.RigoProvvigioneToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.RigoProvvigioneToolStripMenuItem.Text = "Provvigione"
        '
        'btlnote
        '
        Me.btlnote.Image = CType(resources.GetObject("btlnote.Image"), System.Drawing.Image)
        Me.btlnote.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btlnote.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btlnote.Name = "btlnote"
        Me.btlnote.Size = New System.Drawing.Size(37, 35)
        Me.btlnote.Text = "Note"
        Me.btlnote.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnlotti
        '
        Me.btnlotti.Image = CType(resources.GetObject("btnlotti.Image"), System.Drawing.Image)
        Me.btnlotti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnlotti.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnlotti.Name = "btnlotti"
        Me.btnlotti.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnlotti.Size = New System.Drawing.Size(45, 35)
        Me.btnlotti.Text = "Lotti"
        Me.btnlotti.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 38)
        '
        'btnarticoli
        '
        Me.btnarticoli.Image = CType(resources.GetObject("btnarticoli.Image"), System.Drawing.Image)
        Me.btnarticoli.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnarticoli.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnarticoli.Name = "btnarticoli"
        Me.btnarticoli.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnarticoli.Size = New System.Drawing.Size(59, 35)
        Me.btnarticoli.Text = "Articoli"
        Me.btnarticoli.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 38)
        '
        'btnrecipiente
        '
        Me.btnrecipiente.Image = CType(resources.GetObject("btnrecipiente.Image"), System.Drawing.Image)
        Me.btnrecipiente.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnrecipiente.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnrecipiente.Name = "btnrecipiente"
        Me.btnrecipiente.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnrecipiente.Size = New System.Drawing.Size(73, 35)
        Me.btnrecipiente.Text = "Recipienti"
        Me.btnrecipiente.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlstipopedane
        '
        Me.tlstipopedane.Image = CType(resources.GetObject("tlstipopedane.Image"), System.Drawing.Image)
        Me.tlstipopedane.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlstipopedane.Name = "tlstipopedane"
        Me.tlstipopedane.Size = New System.Drawing.Size(50, 35)
        Me.tlstipopedane.Text = "Pedane"
        Me.tlstipopedane.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnimb
        '
        Me.btnimb.Image = CType(resources.GetObject("btnimb.Image"), System.Drawing.Image)
        Me.btnimb.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnimb.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnimb.Name = "btnimb"
        Me.btnimb.Size = New System.Drawing.Size(51, 35)
        Me.btnimb.Text = "Imballo"
        Me.btnimb.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlsannata
        '
        Me.tlsannata.Image = CType(resources.GetObject("tlsannata.Image"), System.Drawing.Image)
        Me.tlsannata.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsannata.Margin = New System.Windows.Forms.Padding(7, 1, 5, 2)
        Me.tlsannata.Name = "tlsannata"
        Me.tlsannata.Size = New System.Drawing.Size(49, 35)
        Me.tlsannata.Text = "Annata"
        Me.tlsannata.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnaliquote
        '
        Me.btnaliquote.Image = CType(resources.GetObject("btnaliquote.Image"), System.Drawing.Image)
        Me.btnaliquote.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnaliquote.Margin = New System.Windows.Forms.Padding(7, 1, 5, 2)
        Me.btnaliquote.Name = "btnaliquote"
        Me.btnaliquote.Size = New System.Drawing.Size(56, 35)
        Me.btnaliquote.Text = "Aliquote"
        Me.btnaliquote.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnelimina
        '
        Me.btnelimina.Image = CType(resources.GetObject("btnelimina.Image"), System.Drawing.Image)
        Me.btnelimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnelimina.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnelimina.Name = "btnelimina"
        Me.btnelimina.Size = New System.Drawing.Size(50, 35)
        Me.btnelimina.Text = "Elimina"
        Me.btnelimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 38)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportaDocumentoToolStripMenuItem, Me.FruttiPendentiToolStripMenuItem, Me.TXTDaOrdiniToolStripMenuItem1, Me.TXTCeDiToolStripMenuItem, Me.XMLDatiFatturaEArticoliToolStripMenuItem, Me.ImportaDocumentiRaggruppatiToolStripMenuItem})
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(65, 35)
        Me.ToolStripButton1.Text = "Importa"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ImportaDocumentoToolStripMenuItem
        '
        Me.ImportaDocumentoToolStripMenuItem.Name = "ImportaDocumentoToolStripMenuItem"
        Me.ImportaDocumentoToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ImportaDocumentoToolStripMenuItem.Text = "Importa documento"
        '
        'FruttiPendentiToolStripMenuItem
        '
        Me.FruttiPendentiToolStripMenuItem.Name = "FruttiPendentiToolStripMenuItem"
        Me.FruttiPendentiToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.FruttiPendentiToolStripMenuItem.Text = "Frutti pendenti"
        Me.FruttiPendentiToolStripMenuItem.Visible = False
        '
        'TXTDaOrdiniToolStripMenuItem1
        '
        Me.TXTDaOrdiniToolStripMenuItem1.Name = "TXTDaOrdiniToolStripMenuItem1"
        Me.TXTDaOrdiniToolStripMenuItem1.Size = New System.Drawing.Size(242, 22)
        Me.TXTDaOrdiniToolStripMenuItem1.Text = "TXT (Da Ordini)"
        '
        'TXTCeDiToolStripMenuItem
        '
        Me.TXTCeDiToolStripMenuItem.Name = "TXTCeDiToolStripMenuItem"
        Me.TXTCeDiToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.TXTCeDiToolStripMenuItem.Text = "TXT (Ce.Di)"
        '
        'XMLDatiFatturaEArticoliToolStripMenuItem
        '
        Me.XMLDatiFatturaEArticoliToolStripMenuItem.Name = "XMLDatiFatturaEArticoliToolStripMenuItem"
        Me.XMLDatiFatturaEArticoliToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.XMLDatiFatturaEArticoliToolStripMenuItem.Text = "XML (Dati fattura e Articoli)"
        Me.XMLDatiFatturaEArticoliToolStripMenuItem.Visible = False
        '
        'ImportaDocumentiRaggruppatiToolStripMenuItem
        '
        Me.ImportaDocumentiRaggruppatiToolStripMenuItem.Name = "ImportaDocumentiRaggruppatiToolStripMenuItem"
        Me.ImportaDocumentiRaggruppatiToolStripMenuItem.Size = New System.Drawing.Size(242, 22)
        Me.ImportaDocumentiRaggruppatiToolStripMenuItem.Text = "Importa documenti raggruppati"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(63, 35)
        Me.ToolStripLabel2.Text = "Rif. Ordine"
        '
        'ToolStriptxtriford
        '
        Me.ToolStriptxtriford.Name = "ToolStriptxtriford"
        Me.ToolStriptxtriford.Size = New System.Drawing.Size(100, 38)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 38)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 92)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1207, 440)
        Me.TabControl1.TabIndex = 3
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
