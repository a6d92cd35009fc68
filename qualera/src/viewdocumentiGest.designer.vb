Partial Class viewdocumentiGest
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    '	Non modificarla nel nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(viewdocumentiGest))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlsindietro = New System.Windows.Forms.ToolStripButton()
        Me.tlsinserisci = New System.Windows.Forms.ToolStripButton()
        Me.tlsmodifica = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkbarcodetagliecolori = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlsarticoli = New System.Windows.Forms.ToolStripButton()
        Me.tlsaliquoteiva = New System.Windows.Forms.ToolStripButton()
        Me.tlsimballo = New System.Windows.Forms.ToolStripButton()
        Me.tlssottoimballo = New System.Windows.Forms.ToolStripButton()
        Me.tlslotti = New System.Windows.Forms.ToolStripButton()
        Me.tlsrecipienti = New System.Windows.Forms.ToolStripButton()
        Me.tlsannate = New System.Windows.Forms.ToolStripButton()
        Me.tlsbarcodetaglia = New System.Windows.Forms.ToolStripButton()
        Me.tlstipopedana = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripSplitButton()
        Me.tlsconfrontaprezzi = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicaRigoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NacondiColonneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlseliminarigodoc = New System.Windows.Forms.ToolStripButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txttotale = New System.Windows.Forms.TextBox()
        Me.txttotaledasaldare = New System.Windows.Forms.TextBox()
        Me.txttotalesaldato = New System.Windows.Forms.TextBox()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tlseliminapag = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsstampapag = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsrisorsa = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.lnkbanca = New System.Windows.Forms.LinkLabel()
        Me.lnktipopagamento = New System.Windows.Forms.LinkLabel()
        Me.txttipopag = New System.Windows.Forms.TextBox()
        Me.txtbanca = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lnkcausale = New System.Windows.Forms.LinkLabel()
        Me.txtcausale = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel20 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtpedanedate = New System.Windows.Forms.TextBox()
        Me.txtpedanerese = New System.Windows.Forms.TextBox()
        Me.lnkporto = New System.Windows.Forms.LinkLabel()
        Me.txtporto = New System.Windows.Forms.TextBox()
        Me.lnktrasporto = New System.Windows.Forms.LinkLabel()
        Me.txttrasporto = New System.Windows.Forms.TextBox()
        Me.lnkaspetto = New System.Windows.Forms.LinkLabel()
        Me.txtaspetto = New System.Windows.Forms.TextBox()
        Me.lnkdataora = New System.Windows.Forms.LinkLabel()
        Me.txtdataora = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtmot = New System.Windows.Forms.TextBox()
        Me.txtrimorchio = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtcolli = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtpeso = New System.Windows.Forms.TextBox()
        Me.txttrasportatore = New System.Windows.Forms.TextBox()
        Me.lnkdatitrasportaotre = New System.Windows.Forms.LinkLabel()
        Me.txttrasp2 = New System.Windows.Forms.TextBox()
        Me.lnksecondotrasportatorecmr = New System.Windows.Forms.LinkLabel()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtpos = New System.Windows.Forms.TextBox()
        Me.txttrasb = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtannotazionecontratto = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtcmr = New System.Windows.Forms.TextBox()
        Me.lnknotificasped = New System.Windows.Forms.LinkLabel()
        Me.lnkannotacmr = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtluogopartz = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtfilefe = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtannotazionedoc = New System.Windows.Forms.TextBox()
        Me.txtannotazioneanagrafica = New System.Windows.Forms.TextBox()
        Me.lnkdichintendo = New System.Windows.Forms.LinkLabel()
        Me.lnkcaricapdf = New System.Windows.Forms.LinkLabel()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lnkdestinazione = New System.Windows.Forms.LinkLabel()
        Me.lnkdestinazioneagg = New System.Windows.Forms.LinkLabel()
        Me.txtdestinazionemerce = New System.Windows.Forms.TextBox()
        Me.txtdestaggiuntiva = New System.Windows.Forms.TextBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkstampariferimenti = New System.Windows.Forms.CheckBox()
        Me.txtdatadoc = New System.Windows.Forms.MaskedTextBox()
        Me.txtdataop = New System.Windows.Forms.MaskedTextBox()
        Me.cmblettera = New System.Windows.Forms.ComboBox()
        Me.txttipodoc = New System.Windows.Forms.TextBox()
        Me.txtnum = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtanagrafica = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbtiporitenuta = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbcauspagrit = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbtipocassa = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtmagazzino = New System.Windows.Forms.TextBox()
        Me.lnktipodocumento = New System.Windows.Forms.LinkLabel()
        Me.lnkmagazzino = New System.Windows.Forms.LinkLabel()
        Me.lnksoggetto = New System.Windows.Forms.LinkLabel()
        Me.txtlistino = New System.Windows.Forms.TextBox()
        Me.lnklistino = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lnklettera = New System.Windows.Forms.LinkLabel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtpercritacc = New System.Windows.Forms.TextBox()
        Me.txtpercimpcalcolo = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtpercaliqcassa = New System.Windows.Forms.TextBox()
        Me.lnkaliquoteivacassa = New System.Windows.Forms.LinkLabel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtimportobollo = New System.Windows.Forms.TextBox()
        Me.txttotivacassa = New System.Windows.Forms.TextBox()
        Me.txtaliquotacassa = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtimpobilecassadiCalcolo = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.lnknomeclatoremagazzino = New System.Windows.Forms.LinkLabel()
        Me.txtnomeclatore = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbesigibilita = New System.Windows.Forms.ComboBox()
        Me.lnkagente = New System.Windows.Forms.LinkLabel()
        Me.txtagente = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtdataprot = New System.Windows.Forms.MaskedTextBox()
        Me.txtnumprot = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.chkcescomm = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkpagato = New System.Windows.Forms.CheckBox()
        Me.chkdicintendo = New System.Windows.Forms.CheckBox()
        Me.chkevaso = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txttotimponibile = New System.Windows.Forms.TextBox()
        Me.txttotritenuta = New System.Windows.Forms.TextBox()
        Me.txttotimposta = New System.Windows.Forms.TextBox()
        Me.txttotdocumento = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtimponibilecassa = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtnettoapagare = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtarrotonda = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.tlsindietroarticolitrovati = New System.Windows.Forms.ToolStripButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tlsseltutto = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsdeseltutto = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsselrigheselezionate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsdeselrigheselezionate = New System.Windows.Forms.ToolStripMenuItem()
        Me.FatturazioneElettronicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneraFileXmlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaFilexmlToolStripMeniItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizzaInFormatoEgnziaEntrateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizzaInFormatoAssosoftwareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizzaInFormatoPdfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InviaPortaleSdiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicaDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrasformaDocumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbldoctrovati = New System.Windows.Forms.Label()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.tlsnuovo = New System.Windows.Forms.ToolStripButton()
        Me.tlsdettagli = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlselimina = New System.Windows.Forms.ToolStripButton()
        Me.tlsfiltra = New System.Windows.Forms.ToolStripSplitButton()
        Me.GeneraleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PosizioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlspulisci = New System.Windows.Forms.ToolStripButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lblattesa = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.dtgrid = New qualera.custom_grid()
        Me.sel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Documento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lettera = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Soggetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Netto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idsdi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkanagrafica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtgridarticolitrovati = New qualera.custom_grid()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtgridcorpo = New qualera.custom_grid()
        Me.idrigo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.barcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fklotto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkimballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dsimballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fksottoimballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sottoimballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pesonettoimballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pesolordoimballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkped = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoped = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkimb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imballo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.um = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.taglia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colli1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totcolli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.psnt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.peso_lrd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prezzoivato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prezzoscont = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoacqusito = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prezzoacquisto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pzord = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.diffacqord = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.utl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.utilpercrg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.importo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totaleivato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totaleimposta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totalenettoacquisto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkiva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codiva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descrizione_iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.contcolli = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.poszn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.targa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.movmag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.spacc = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.rigoritacc = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.immagine = New System.Windows.Forms.DataGridViewImageColumn()
        Me.colorericerca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.scalarinoricerca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lottorec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rigoddt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.testataddt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annoddt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtgridpag = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.scadenza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.saldata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.salda = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.modalita = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.risorsa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.commento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkrisorsa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtgridddt = New qualera.custom_grid()
        Me.nmeded = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtorty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocumentoAgganciatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel20.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgridarticolitrovati, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgridcorpo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgridpag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgridddt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 8
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.02247!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.37079!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 39.56044!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 103.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 104.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 139.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 177.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.TabControl1, 0, 4)
        Me.TableLayoutPanel10.Controls.Add(Me.txtdatadoc, 5, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txtdataop, 4, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.cmblettera, 7, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txttipodoc, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.txtnum, 6, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.Label3, 6, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txtanagrafica, 2, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel11, 2, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.txtmagazzino, 1, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.lnktipodocumento, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lnkmagazzino, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lnksoggetto, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txtlistino, 3, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.lnklistino, 3, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label1, 4, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label2, 5, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.lnklettera, 7, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel2, 0, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel7, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel8, 3, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel9, 3, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel1, 5, 5)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(23, 51)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 6
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 332.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 91.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(971, 750)
        Me.TableLayoutPanel10.TabIndex = 52
        Me.TableLayoutPanel10.Visible = False
        '
        'ToolStrip2
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.ToolStrip2, 8)
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsindietro, Me.tlsinserisci, Me.tlsmodifica})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(971, 54)
        Me.ToolStrip2.TabIndex = 71
        '
        'tlsindietro
        '
        Me.tlsindietro.Image = My.Resources.Resources.indietr32
        Me.tlsindietro.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsindietro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsindietro.Name = "tlsindietro"
        Me.tlsindietro.Size = New System.Drawing.Size(52, 51)
        Me.tlsindietro.Text = "Indietro"
        Me.tlsindietro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlsinserisci
        '
        Me.tlsinserisci.Image = My.Resources.Resources.if_save_16088231
        Me.tlsinserisci.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsinserisci.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsinserisci.Name = "tlsinserisci"
        Me.tlsinserisci.Size = New System.Drawing.Size(53, 51)
        Me.tlsinserisci.Text = "Inserisci"
        Me.tlsinserisci.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlsinserisci.Visible = False
        '
        'tlsmodifica
        '
        Me.tlsmodifica.Image = My.Resources.Resources.if_save_16088231
        Me.tlsmodifica.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsmodifica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsmodifica.Name = "tlsmodifica"
        Me.tlsmodifica.Size = New System.Drawing.Size(60, 51)
        Me.tlsmodifica.Text = "Aggiorna"
        Me.tlsmodifica.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlsmodifica.Visible = False
        '
        'TabControl1
        '
        Me.TableLayoutPanel10.SetColumnSpan(Me.TabControl1, 8)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 160)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(965, 326)
        Me.TabControl1.TabIndex = 54
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dtgridcorpo)
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Controls.Add(Me.ToolStrip1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(957, 300)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Corpo"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkbarcodetagliecolori)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(951, 17)
        Me.Panel1.TabIndex = 57
        '
        'chkbarcodetagliecolori
        '
        Me.chkbarcodetagliecolori.AutoSize = True
        Me.chkbarcodetagliecolori.Dock = System.Windows.Forms.DockStyle.Left
        Me.chkbarcodetagliecolori.ForeColor = System.Drawing.Color.Maroon
        Me.chkbarcodetagliecolori.Location = New System.Drawing.Point(0, 0)
        Me.chkbarcodetagliecolori.Name = "chkbarcodetagliecolori"
        Me.chkbarcodetagliecolori.Size = New System.Drawing.Size(179, 17)
        Me.chkbarcodetagliecolori.TabIndex = 55
        Me.chkbarcodetagliecolori.Text = "Ricerca per barcode taglie colori"
        Me.chkbarcodetagliecolori.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkbarcodetagliecolori.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsarticoli, Me.tlsaliquoteiva, Me.tlsimballo, Me.tlssottoimballo, Me.tlslotti, Me.tlsrecipienti, Me.tlsannate, Me.tlsbarcodetaglia, Me.tlstipopedana, Me.ToolStripButton2, Me.tlseliminarigodoc})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 272)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(951, 25)
        Me.ToolStrip1.TabIndex = 56
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlsarticoli
        '
        Me.tlsarticoli.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsarticoli.Image = My.Resources.Resources.articoli16
        Me.tlsarticoli.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsarticoli.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsarticoli.Name = "tlsarticoli"
        Me.tlsarticoli.Size = New System.Drawing.Size(23, 22)
        Me.tlsarticoli.Text = "Articoli"
        '
        'tlsaliquoteiva
        '
        Me.tlsaliquoteiva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsaliquoteiva.Image = My.Resources.Resources.aliquote16
        Me.tlsaliquoteiva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsaliquoteiva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsaliquoteiva.Name = "tlsaliquoteiva"
        Me.tlsaliquoteiva.Size = New System.Drawing.Size(23, 22)
        Me.tlsaliquoteiva.Text = "Aliquote Iva"
        '
        'tlsimballo
        '
        Me.tlsimballo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsimballo.Image = My.Resources.Resources.imballo16
        Me.tlsimballo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsimballo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsimballo.Name = "tlsimballo"
        Me.tlsimballo.Size = New System.Drawing.Size(23, 22)
        Me.tlsimballo.Text = "Imballo"
        '
        'tlssottoimballo
        '
        Me.tlssottoimballo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlssottoimballo.Image = My.Resources.Resources.sottoimballo16
        Me.tlssottoimballo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlssottoimballo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlssottoimballo.Name = "tlssottoimballo"
        Me.tlssottoimballo.Size = New System.Drawing.Size(23, 22)
        Me.tlssottoimballo.Text = "Sottoimballo"
        '
        'tlslotti
        '
        Me.tlslotti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlslotti.Image = My.Resources.Resources.lotto16
        Me.tlslotti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlslotti.Name = "tlslotti"
        Me.tlslotti.Size = New System.Drawing.Size(23, 22)
        Me.tlslotti.Text = "Lotti"
        '
        'tlsrecipienti
        '
        Me.tlsrecipienti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsrecipienti.Image = My.Resources.Resources.contenitore16
        Me.tlsrecipienti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsrecipienti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsrecipienti.Name = "tlsrecipienti"
        Me.tlsrecipienti.Size = New System.Drawing.Size(23, 22)
        Me.tlsrecipienti.Text = "Recipienti"
        '
        'tlsannate
        '
        Me.tlsannate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsannate.Image = My.Resources.Resources.annata16
        Me.tlsannate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsannate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsannate.Name = "tlsannate"
        Me.tlsannate.Size = New System.Drawing.Size(23, 22)
        Me.tlsannate.Text = "Annate"
        '
        'tlsbarcodetaglia
        '
        Me.tlsbarcodetaglia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsbarcodetaglia.Image = My.Resources.Resources.barcodetaglia16
        Me.tlsbarcodetaglia.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsbarcodetaglia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsbarcodetaglia.Name = "tlsbarcodetaglia"
        Me.tlsbarcodetaglia.Size = New System.Drawing.Size(23, 22)
        Me.tlsbarcodetaglia.Text = "Barcode tagli e colori"
        '
        'tlstipopedana
        '
        Me.tlstipopedana.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlstipopedana.Image = My.Resources.Resources.tipopedana16
        Me.tlstipopedana.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlstipopedana.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlstipopedana.Name = "tlstipopedana"
        Me.tlstipopedana.Size = New System.Drawing.Size(23, 22)
        Me.tlstipopedana.Text = "Tipo pedana"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsconfrontaprezzi, Me.DuplicaRigoToolStripMenuItem, Me.NacondiColonneToolStripMenuItem})
        Me.ToolStripButton2.Image = My.Resources.Resources.impostazioni_16
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        '
        'tlsconfrontaprezzi
        '
        Me.tlsconfrontaprezzi.Name = "tlsconfrontaprezzi"
        Me.tlsconfrontaprezzi.Size = New System.Drawing.Size(165, 22)
        Me.tlsconfrontaprezzi.Text = "Confronta prezzi"
        '
        'DuplicaRigoToolStripMenuItem
        '
        Me.DuplicaRigoToolStripMenuItem.Name = "DuplicaRigoToolStripMenuItem"
        Me.DuplicaRigoToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.DuplicaRigoToolStripMenuItem.Text = "Duplica rigo"
        '
        'NacondiColonneToolStripMenuItem
        '
        Me.NacondiColonneToolStripMenuItem.Name = "NacondiColonneToolStripMenuItem"
        Me.NacondiColonneToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.NacondiColonneToolStripMenuItem.Text = "Nacondi colonne"
        '
        'tlseliminarigodoc
        '
        Me.tlseliminarigodoc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlseliminarigodoc.Image = My.Resources.Resources.el
        Me.tlseliminarigodoc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlseliminarigodoc.Name = "tlseliminarigodoc"
        Me.tlseliminarigodoc.Size = New System.Drawing.Size(23, 22)
        Me.tlseliminarigodoc.Text = "Elimina"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dtgridpag)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel13)
        Me.TabPage2.Controls.Add(Me.ToolStrip3)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel12)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(957, 300)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Pagamento"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 2
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.Label28, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Label29, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Label30, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.txttotale, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.txttotaledasaldare, 1, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.txttotalesaldato, 1, 2)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Right
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(781, 84)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 4
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(173, 213)
        Me.TableLayoutPanel13.TabIndex = 47
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label28.Location = New System.Drawing.Point(24, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(37, 26)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Totale"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label29.Location = New System.Drawing.Point(3, 26)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(58, 26)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "Da saldare"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label30.Location = New System.Drawing.Point(18, 52)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(43, 26)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "Saldato"
        '
        'txttotale
        '
        Me.txttotale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotale.Location = New System.Drawing.Point(67, 3)
        Me.txttotale.Name = "txttotale"
        Me.txttotale.ReadOnly = True
        Me.txttotale.Size = New System.Drawing.Size(103, 20)
        Me.txttotale.TabIndex = 3
        Me.txttotale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttotaledasaldare
        '
        Me.txttotaledasaldare.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotaledasaldare.Location = New System.Drawing.Point(67, 29)
        Me.txttotaledasaldare.Name = "txttotaledasaldare"
        Me.txttotaledasaldare.ReadOnly = True
        Me.txttotaledasaldare.Size = New System.Drawing.Size(103, 20)
        Me.txttotaledasaldare.TabIndex = 4
        Me.txttotaledasaldare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttotalesaldato
        '
        Me.txttotalesaldato.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotalesaldato.Location = New System.Drawing.Point(67, 55)
        Me.txttotalesaldato.Name = "txttotalesaldato"
        Me.txttotalesaldato.ReadOnly = True
        Me.txttotalesaldato.Size = New System.Drawing.Size(103, 20)
        Me.txttotalesaldato.TabIndex = 5
        Me.txttotalesaldato.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlseliminapag, Me.ToolStripSeparator6, Me.tlsstampapag, Me.ToolStripSeparator9, Me.tlsrisorsa})
        Me.ToolStrip3.Location = New System.Drawing.Point(3, 59)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(951, 25)
        Me.ToolStrip3.TabIndex = 44
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'tlseliminapag
        '
        Me.tlseliminapag.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlseliminapag.Image = My.Resources.Resources.el
        Me.tlseliminapag.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlseliminapag.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlseliminapag.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.tlseliminapag.Name = "tlseliminapag"
        Me.tlseliminapag.Size = New System.Drawing.Size(23, 22)
        Me.tlseliminapag.Text = "Elimina"
        Me.tlseliminapag.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'tlsstampapag
        '
        Me.tlsstampapag.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsstampapag.Image = My.Resources.Resources.stampa16
        Me.tlsstampapag.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsstampapag.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsstampapag.Name = "tlsstampapag"
        Me.tlsstampapag.Size = New System.Drawing.Size(23, 22)
        Me.tlsstampapag.Text = "Stampa"
        Me.tlsstampapag.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'tlsrisorsa
        '
        Me.tlsrisorsa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlsrisorsa.Image = My.Resources.Resources.risorsa
        Me.tlsrisorsa.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsrisorsa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsrisorsa.Name = "tlsrisorsa"
        Me.tlsrisorsa.Size = New System.Drawing.Size(23, 22)
        Me.tlsrisorsa.Text = "Risorsa"
        Me.tlsrisorsa.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 4
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 491.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.lnkbanca, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.lnktipopagamento, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.txttipopag, 1, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.txtbanca, 1, 0)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(951, 56)
        Me.TableLayoutPanel12.TabIndex = 45
        '
        'lnkbanca
        '
        Me.lnkbanca.AutoSize = True
        Me.lnkbanca.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkbanca.Location = New System.Drawing.Point(49, 0)
        Me.lnkbanca.Name = "lnkbanca"
        Me.lnkbanca.Size = New System.Drawing.Size(38, 26)
        Me.lnkbanca.TabIndex = 41
        Me.lnkbanca.TabStop = True
        Me.lnkbanca.Text = "Banca"
        '
        'lnktipopagamento
        '
        Me.lnktipopagamento.AutoSize = True
        Me.lnktipopagamento.Location = New System.Drawing.Point(3, 26)
        Me.lnktipopagamento.Name = "lnktipopagamento"
        Me.lnktipopagamento.Size = New System.Drawing.Size(84, 13)
        Me.lnktipopagamento.TabIndex = 42
        Me.lnktipopagamento.TabStop = True
        Me.lnktipopagamento.Text = "Tipo pagamento"
        '
        'txttipopag
        '
        Me.txttipopag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttipopag.Location = New System.Drawing.Point(93, 29)
        Me.txttipopag.Name = "txttipopag"
        Me.txttipopag.ReadOnly = True
        Me.txttipopag.Size = New System.Drawing.Size(364, 20)
        Me.txttipopag.TabIndex = 44
        '
        'txtbanca
        '
        Me.txtbanca.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtbanca.Location = New System.Drawing.Point(93, 3)
        Me.txtbanca.Name = "txtbanca"
        Me.txtbanca.ReadOnly = True
        Me.txtbanca.Size = New System.Drawing.Size(364, 20)
        Me.txtbanca.TabIndex = 43
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(957, 300)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Trasporto"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 10
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 17.90476!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.09524!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lnkcausale, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtcausale, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel20, 5, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lnkporto, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtporto, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lnktrasporto, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txttrasporto, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lnkaspetto, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtaspetto, 7, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lnkdataora, 8, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtdataora, 9, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel14, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel6, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txttrasportatore, 0, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lnkdatitrasportaotre, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txttrasp2, 4, 4)
        Me.TableLayoutPanel3.Controls.Add(Me.lnksecondotrasportatorecmr, 4, 3)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(951, 236)
        Me.TableLayoutPanel3.TabIndex = 54
        '
        'lnkcausale
        '
        Me.lnkcausale.AutoSize = True
        Me.lnkcausale.Location = New System.Drawing.Point(3, 0)
        Me.lnkcausale.Name = "lnkcausale"
        Me.lnkcausale.Size = New System.Drawing.Size(45, 13)
        Me.lnkcausale.TabIndex = 55
        Me.lnkcausale.TabStop = True
        Me.lnkcausale.Text = "Causale"
        '
        'txtcausale
        '
        Me.txtcausale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcausale.Location = New System.Drawing.Point(54, 3)
        Me.txtcausale.Name = "txtcausale"
        Me.txtcausale.ReadOnly = True
        Me.txtcausale.Size = New System.Drawing.Size(118, 20)
        Me.txtcausale.TabIndex = 56
        '
        'TableLayoutPanel20
        '
        Me.TableLayoutPanel20.ColumnCount = 4
        Me.TableLayoutPanel3.SetColumnSpan(Me.TableLayoutPanel20, 3)
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel20.Controls.Add(Me.Label61, 0, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.Label67, 2, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.txtpedanedate, 1, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.txtpedanerese, 3, 0)
        Me.TableLayoutPanel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel20.Location = New System.Drawing.Point(428, 29)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.RowCount = 1
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel20.Size = New System.Drawing.Size(321, 37)
        Me.TableLayoutPanel20.TabIndex = 53
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label61.Location = New System.Drawing.Point(3, 6)
        Me.Label61.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(68, 31)
        Me.Label61.TabIndex = 0
        Me.Label61.Text = "Pedane date"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label67.Location = New System.Drawing.Point(158, 6)
        Me.Label67.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(67, 31)
        Me.Label67.TabIndex = 1
        Me.Label67.Text = "Pedane rese"
        '
        'txtpedanedate
        '
        Me.txtpedanedate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpedanedate.Location = New System.Drawing.Point(77, 3)
        Me.txtpedanedate.Name = "txtpedanedate"
        Me.txtpedanedate.Size = New System.Drawing.Size(75, 20)
        Me.txtpedanedate.TabIndex = 2
        '
        'txtpedanerese
        '
        Me.txtpedanerese.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpedanerese.Location = New System.Drawing.Point(231, 3)
        Me.txtpedanerese.Name = "txtpedanerese"
        Me.txtpedanerese.Size = New System.Drawing.Size(87, 20)
        Me.txtpedanerese.TabIndex = 3
        '
        'lnkporto
        '
        Me.lnkporto.AutoSize = True
        Me.lnkporto.Location = New System.Drawing.Point(178, 0)
        Me.lnkporto.Name = "lnkporto"
        Me.lnkporto.Size = New System.Drawing.Size(32, 13)
        Me.lnkporto.TabIndex = 57
        Me.lnkporto.TabStop = True
        Me.lnkporto.Text = "Porto"
        '
        'txtporto
        '
        Me.txtporto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtporto.Location = New System.Drawing.Point(216, 3)
        Me.txtporto.Name = "txtporto"
        Me.txtporto.ReadOnly = True
        Me.txtporto.Size = New System.Drawing.Size(148, 20)
        Me.txtporto.TabIndex = 58
        '
        'lnktrasporto
        '
        Me.lnktrasporto.AutoSize = True
        Me.lnktrasporto.Location = New System.Drawing.Point(370, 0)
        Me.lnktrasporto.Name = "lnktrasporto"
        Me.lnktrasporto.Size = New System.Drawing.Size(52, 13)
        Me.lnktrasporto.TabIndex = 59
        Me.lnktrasporto.TabStop = True
        Me.lnktrasporto.Text = "Trasporto"
        '
        'txttrasporto
        '
        Me.txttrasporto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttrasporto.Location = New System.Drawing.Point(428, 3)
        Me.txttrasporto.Name = "txttrasporto"
        Me.txttrasporto.ReadOnly = True
        Me.txttrasporto.Size = New System.Drawing.Size(133, 20)
        Me.txttrasporto.TabIndex = 60
        '
        'lnkaspetto
        '
        Me.lnkaspetto.AutoSize = True
        Me.lnkaspetto.Location = New System.Drawing.Point(567, 0)
        Me.lnkaspetto.Name = "lnkaspetto"
        Me.lnkaspetto.Size = New System.Drawing.Size(43, 13)
        Me.lnkaspetto.TabIndex = 61
        Me.lnkaspetto.TabStop = True
        Me.lnkaspetto.Text = "Aspetto"
        '
        'txtaspetto
        '
        Me.txtaspetto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtaspetto.Location = New System.Drawing.Point(616, 3)
        Me.txtaspetto.Name = "txtaspetto"
        Me.txtaspetto.ReadOnly = True
        Me.txtaspetto.Size = New System.Drawing.Size(133, 20)
        Me.txtaspetto.TabIndex = 62
        '
        'lnkdataora
        '
        Me.lnkdataora.AutoSize = True
        Me.lnkdataora.Location = New System.Drawing.Point(755, 0)
        Me.lnkdataora.Name = "lnkdataora"
        Me.lnkdataora.Size = New System.Drawing.Size(52, 13)
        Me.lnkdataora.TabIndex = 63
        Me.lnkdataora.TabStop = True
        Me.lnkdataora.Text = "Data/Ora"
        '
        'txtdataora
        '
        Me.txtdataora.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdataora.Location = New System.Drawing.Point(813, 3)
        Me.txtdataora.Name = "txtdataora"
        Me.txtdataora.Size = New System.Drawing.Size(135, 20)
        Me.txtdataora.TabIndex = 51
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.ColumnCount = 3
        Me.TableLayoutPanel3.SetColumnSpan(Me.TableLayoutPanel14, 3)
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 87.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.txtmot, 2, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.txtrimorchio, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Label23, 0, 0)
        Me.TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(3, 29)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 1
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(207, 37)
        Me.TableLayoutPanel14.TabIndex = 53
        '
        'txtmot
        '
        Me.txtmot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtmot.Location = New System.Drawing.Point(123, 3)
        Me.txtmot.Name = "txtmot"
        Me.txtmot.Size = New System.Drawing.Size(81, 20)
        Me.txtmot.TabIndex = 3
        '
        'txtrimorchio
        '
        Me.txtrimorchio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtrimorchio.Location = New System.Drawing.Point(44, 3)
        Me.txtrimorchio.Name = "txtrimorchio"
        Me.txtrimorchio.Size = New System.Drawing.Size(73, 20)
        Me.txtrimorchio.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label23.Location = New System.Drawing.Point(3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(35, 37)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Targa"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel3.SetColumnSpan(Me.TableLayoutPanel6, 2)
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.txtcolli, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label19, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label17, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.txtpeso, 3, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(216, 29)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(206, 37)
        Me.TableLayoutPanel6.TabIndex = 50
        '
        'txtcolli
        '
        Me.txtcolli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcolli.Location = New System.Drawing.Point(35, 3)
        Me.txtcolli.Name = "txtcolli"
        Me.txtcolli.Size = New System.Drawing.Size(57, 20)
        Me.txtcolli.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label19.Location = New System.Drawing.Point(3, 7)
        Me.Label19.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(26, 30)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "Colli"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label17.Location = New System.Drawing.Point(98, 7)
        Me.Label17.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(31, 30)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Peso"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtpeso
        '
        Me.txtpeso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpeso.Location = New System.Drawing.Point(135, 3)
        Me.txtpeso.Name = "txtpeso"
        Me.txtpeso.Size = New System.Drawing.Size(68, 20)
        Me.txtpeso.TabIndex = 2
        '
        'txttrasportatore
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.txttrasportatore, 4)
        Me.txttrasportatore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttrasportatore.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttrasportatore.Location = New System.Drawing.Point(3, 85)
        Me.txttrasportatore.MaxLength = 250
        Me.txttrasportatore.Multiline = True
        Me.txttrasportatore.Name = "txttrasportatore"
        Me.txttrasportatore.Size = New System.Drawing.Size(361, 148)
        Me.txttrasportatore.TabIndex = 51
        '
        'lnkdatitrasportaotre
        '
        Me.lnkdatitrasportaotre.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.lnkdatitrasportaotre, 2)
        Me.lnkdatitrasportaotre.Location = New System.Drawing.Point(3, 69)
        Me.lnkdatitrasportaotre.Name = "lnkdatitrasportaotre"
        Me.lnkdatitrasportaotre.Size = New System.Drawing.Size(70, 13)
        Me.lnkdatitrasportaotre.TabIndex = 64
        Me.lnkdatitrasportaotre.TabStop = True
        Me.lnkdatitrasportaotre.Text = "Trasportatore"
        '
        'txttrasp2
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.txttrasp2, 4)
        Me.txttrasp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttrasp2.Location = New System.Drawing.Point(370, 85)
        Me.txttrasp2.MaxLength = 250
        Me.txttrasp2.Multiline = True
        Me.txttrasp2.Name = "txttrasp2"
        Me.txttrasp2.Size = New System.Drawing.Size(379, 148)
        Me.txttrasp2.TabIndex = 55
        '
        'lnksecondotrasportatorecmr
        '
        Me.lnksecondotrasportatorecmr.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.lnksecondotrasportatorecmr, 3)
        Me.lnksecondotrasportatorecmr.Location = New System.Drawing.Point(370, 69)
        Me.lnksecondotrasportatorecmr.Name = "lnksecondotrasportatorecmr"
        Me.lnksecondotrasportatorecmr.Size = New System.Drawing.Size(177, 13)
        Me.lnksecondotrasportatorecmr.TabIndex = 65
        Me.lnksecondotrasportatorecmr.TabStop = True
        Me.lnksecondotrasportatorecmr.Text = "Dati secondo trasportatore per CMR"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel15)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(957, 300)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Annotazioni"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.ColumnCount = 3
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.06643!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.93357!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel15.Controls.Add(Me.Label31, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.txtpos, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.txttrasb, 1, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.Label13, 1, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.txtannotazionecontratto, 1, 3)
        Me.TableLayoutPanel15.Controls.Add(Me.TableLayoutPanel18, 0, 3)
        Me.TableLayoutPanel15.Controls.Add(Me.lnknotificasped, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.lnkannotacmr, 0, 2)
        Me.TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(3, 172)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 5
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(951, 127)
        Me.TableLayoutPanel15.TabIndex = 98
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(3, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(52, 13)
        Me.Label31.TabIndex = 87
        Me.Label31.Text = "Posizione"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpos
        '
        Me.txtpos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpos.Location = New System.Drawing.Point(3, 16)
        Me.txtpos.MaxLength = 20
        Me.txtpos.Name = "txtpos"
        Me.txtpos.Size = New System.Drawing.Size(432, 20)
        Me.txtpos.TabIndex = 3
        '
        'txttrasb
        '
        Me.txttrasb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttrasb.Location = New System.Drawing.Point(441, 16)
        Me.txttrasb.MaxLength = 250
        Me.txttrasb.Name = "txttrasb"
        Me.txttrasb.Size = New System.Drawing.Size(506, 20)
        Me.txttrasb.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(441, 39)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(172, 13)
        Me.Label13.TabIndex = 92
        Me.Label13.Text = "Annotazione per contratto di carico"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtannotazionecontratto
        '
        Me.txtannotazionecontratto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtannotazionecontratto.Location = New System.Drawing.Point(441, 55)
        Me.txtannotazionecontratto.Multiline = True
        Me.txtannotazionecontratto.Name = "txtannotazionecontratto"
        Me.txtannotazionecontratto.Size = New System.Drawing.Size(506, 45)
        Me.txtannotazionecontratto.TabIndex = 93
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.ColumnCount = 1
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.Controls.Add(Me.txtcmr, 0, 0)
        Me.TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(3, 55)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 1
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(432, 45)
        Me.TableLayoutPanel18.TabIndex = 95
        '
        'txtcmr
        '
        Me.txtcmr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcmr.Location = New System.Drawing.Point(3, 3)
        Me.txtcmr.Multiline = True
        Me.txtcmr.Name = "txtcmr"
        Me.txtcmr.Size = New System.Drawing.Size(426, 39)
        Me.txtcmr.TabIndex = 95
        '
        'lnknotificasped
        '
        Me.lnknotificasped.AutoSize = True
        Me.lnknotificasped.Location = New System.Drawing.Point(441, 0)
        Me.lnknotificasped.Name = "lnknotificasped"
        Me.lnknotificasped.Size = New System.Drawing.Size(96, 13)
        Me.lnknotificasped.TabIndex = 97
        Me.lnknotificasped.TabStop = True
        Me.lnknotificasped.Text = "Notifica spedizione"
        '
        'lnkannotacmr
        '
        Me.lnkannotacmr.AutoSize = True
        Me.lnkannotacmr.Location = New System.Drawing.Point(3, 39)
        Me.lnkannotacmr.Name = "lnkannotacmr"
        Me.lnkannotacmr.Size = New System.Drawing.Size(90, 13)
        Me.lnkannotacmr.TabIndex = 98
        Me.lnkannotacmr.TabStop = True
        Me.lnkannotacmr.Text = "AnnotazionI CMR"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.txtluogopartz, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label76, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtfilefe, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label20, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.txtannotazionedoc, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.txtannotazioneanagrafica, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.lnkdichintendo, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lnkcaricapdf, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 6
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 10.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(951, 169)
        Me.TableLayoutPanel4.TabIndex = 97
        '
        'txtluogopartz
        '
        Me.txtluogopartz.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtluogopartz.Location = New System.Drawing.Point(478, 56)
        Me.txtluogopartz.Name = "txtluogopartz"
        Me.txtluogopartz.Size = New System.Drawing.Size(470, 20)
        Me.txtluogopartz.TabIndex = 1
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(478, 40)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(92, 13)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Luogo di partenza"
        '
        'txtfilefe
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtfilefe, 2)
        Me.txtfilefe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtfilefe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfilefe.Location = New System.Drawing.Point(3, 16)
        Me.txtfilefe.Name = "txtfilefe"
        Me.txtfilefe.ReadOnly = True
        Me.txtfilefe.Size = New System.Drawing.Size(945, 21)
        Me.txtfilefe.TabIndex = 92
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(122, 13)
        Me.Label20.TabIndex = 23
        Me.Label20.Text = "Annotazione documento"
        '
        'txtannotazionedoc
        '
        Me.txtannotazionedoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtannotazionedoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtannotazionedoc.Location = New System.Drawing.Point(3, 56)
        Me.txtannotazionedoc.Multiline = True
        Me.txtannotazionedoc.Name = "txtannotazionedoc"
        Me.txtannotazionedoc.Size = New System.Drawing.Size(469, 42)
        Me.txtannotazionedoc.TabIndex = 1
        '
        'txtannotazioneanagrafica
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtannotazioneanagrafica, 2)
        Me.txtannotazioneanagrafica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtannotazioneanagrafica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtannotazioneanagrafica.Location = New System.Drawing.Point(3, 117)
        Me.txtannotazioneanagrafica.MaxLength = 200
        Me.txtannotazioneanagrafica.Multiline = True
        Me.txtannotazioneanagrafica.Name = "txtannotazioneanagrafica"
        Me.txtannotazioneanagrafica.Size = New System.Drawing.Size(945, 49)
        Me.txtannotazioneanagrafica.TabIndex = 2
        '
        'lnkdichintendo
        '
        Me.lnkdichintendo.AutoSize = True
        Me.lnkdichintendo.Location = New System.Drawing.Point(3, 101)
        Me.lnkdichintendo.Name = "lnkdichintendo"
        Me.lnkdichintendo.Size = New System.Drawing.Size(168, 13)
        Me.lnkdichintendo.TabIndex = 98
        Me.lnkdichintendo.TabStop = True
        Me.lnkdichintendo.Text = "Causale dichiarzione intendo/Altro"
        '
        'lnkcaricapdf
        '
        Me.lnkcaricapdf.AutoSize = True
        Me.lnkcaricapdf.Location = New System.Drawing.Point(3, 0)
        Me.lnkcaricapdf.Name = "lnkcaricapdf"
        Me.lnkcaricapdf.Size = New System.Drawing.Size(63, 13)
        Me.lnkcaricapdf.TabIndex = 97
        Me.lnkcaricapdf.TabStop = True
        Me.lnkcaricapdf.Text = "Allegato pdf"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(957, 300)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Destinazioni"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.lnkdestinazione, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lnkdestinazioneagg, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtdestinazionemerce, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtdestaggiuntiva, 1, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.43011!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 79.56989!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(951, 93)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'lnkdestinazione
        '
        Me.lnkdestinazione.AutoSize = True
        Me.lnkdestinazione.Location = New System.Drawing.Point(3, 0)
        Me.lnkdestinazione.Name = "lnkdestinazione"
        Me.lnkdestinazione.Size = New System.Drawing.Size(68, 13)
        Me.lnkdestinazione.TabIndex = 0
        Me.lnkdestinazione.TabStop = True
        Me.lnkdestinazione.Text = "Destinazione"
        '
        'lnkdestinazioneagg
        '
        Me.lnkdestinazioneagg.AutoSize = True
        Me.lnkdestinazioneagg.Location = New System.Drawing.Point(478, 0)
        Me.lnkdestinazioneagg.Name = "lnkdestinazioneagg"
        Me.lnkdestinazioneagg.Size = New System.Drawing.Size(120, 13)
        Me.lnkdestinazioneagg.TabIndex = 1
        Me.lnkdestinazioneagg.TabStop = True
        Me.lnkdestinazioneagg.Text = "Destinazione aggiuntiva"
        '
        'txtdestinazionemerce
        '
        Me.txtdestinazionemerce.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdestinazionemerce.Location = New System.Drawing.Point(3, 22)
        Me.txtdestinazionemerce.Multiline = True
        Me.txtdestinazionemerce.Name = "txtdestinazionemerce"
        Me.txtdestinazionemerce.ReadOnly = True
        Me.txtdestinazionemerce.Size = New System.Drawing.Size(469, 68)
        Me.txtdestinazionemerce.TabIndex = 2
        '
        'txtdestaggiuntiva
        '
        Me.txtdestaggiuntiva.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtdestaggiuntiva.Location = New System.Drawing.Point(478, 22)
        Me.txtdestaggiuntiva.MaxLength = 250
        Me.txtdestaggiuntiva.Name = "txtdestaggiuntiva"
        Me.txtdestaggiuntiva.Size = New System.Drawing.Size(470, 20)
        Me.txtdestaggiuntiva.TabIndex = 3
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.dtgridddt)
        Me.TabPage6.Controls.Add(Me.ToolStrip6)
        Me.TabPage6.Controls.Add(Me.Panel3)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(957, 300)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Riferimenti ddt."
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'ToolStrip6
        '
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3})
        Me.ToolStrip6.Location = New System.Drawing.Point(3, 31)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.Size = New System.Drawing.Size(951, 25)
        Me.ToolStrip6.TabIndex = 30
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.el
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "Elimina"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.chkstampariferimenti)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(951, 28)
        Me.Panel3.TabIndex = 29
        '
        'chkstampariferimenti
        '
        Me.chkstampariferimenti.AutoSize = True
        Me.chkstampariferimenti.ForeColor = System.Drawing.Color.Maroon
        Me.chkstampariferimenti.Location = New System.Drawing.Point(3, 3)
        Me.chkstampariferimenti.Name = "chkstampariferimenti"
        Me.chkstampariferimenti.Size = New System.Drawing.Size(109, 17)
        Me.chkstampariferimenti.TabIndex = 28
        Me.chkstampariferimenti.Text = "Stampa riferimenti"
        Me.chkstampariferimenti.UseVisualStyleBackColor = True
        '
        'txtdatadoc
        '
        Me.txtdatadoc.Location = New System.Drawing.Point(586, 70)
        Me.txtdatadoc.Mask = "00/00/0000"
        Me.txtdatadoc.Name = "txtdatadoc"
        Me.txtdatadoc.Size = New System.Drawing.Size(64, 20)
        Me.txtdatadoc.TabIndex = 54
        Me.txtdatadoc.ValidatingType = GetType(Date)
        '
        'txtdataop
        '
        Me.txtdataop.Location = New System.Drawing.Point(482, 70)
        Me.txtdataop.Mask = "00/00/0000 00:00"
        Me.txtdataop.Name = "txtdataop"
        Me.txtdataop.Size = New System.Drawing.Size(98, 20)
        Me.txtdataop.TabIndex = 53
        Me.txtdataop.ValidatingType = GetType(Date)
        '
        'cmblettera
        '
        Me.cmblettera.FormattingEnabled = True
        Me.cmblettera.Location = New System.Drawing.Point(796, 70)
        Me.cmblettera.Name = "cmblettera"
        Me.cmblettera.Size = New System.Drawing.Size(54, 21)
        Me.cmblettera.TabIndex = 57
        '
        'txttipodoc
        '
        Me.txttipodoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttipodoc.Location = New System.Drawing.Point(3, 70)
        Me.txttipodoc.Name = "txttipodoc"
        Me.txttipodoc.ReadOnly = True
        Me.txttipodoc.Size = New System.Drawing.Size(114, 20)
        Me.txttipodoc.TabIndex = 26
        '
        'txtnum
        '
        Me.txtnum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnum.Location = New System.Drawing.Point(657, 70)
        Me.txtnum.Name = "txtnum"
        Me.txtnum.Size = New System.Drawing.Size(133, 21)
        Me.txtnum.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(657, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "N.°"
        '
        'txtanagrafica
        '
        Me.txtanagrafica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtanagrafica.Location = New System.Drawing.Point(230, 70)
        Me.txtanagrafica.Multiline = True
        Me.txtanagrafica.Name = "txtanagrafica"
        Me.txtanagrafica.ReadOnly = True
        Me.TableLayoutPanel10.SetRowSpan(Me.txtanagrafica, 2)
        Me.txtanagrafica.Size = New System.Drawing.Size(143, 84)
        Me.txtanagrafica.TabIndex = 1
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 2
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.cmbtiporitenuta, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label24, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.cmbcauspagrit, 0, 3)
        Me.TableLayoutPanel11.Controls.Add(Me.Label25, 0, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.cmbtipocassa, 0, 5)
        Me.TableLayoutPanel11.Controls.Add(Me.Label26, 0, 4)
        Me.TableLayoutPanel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(230, 492)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 7
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(143, 255)
        Me.TableLayoutPanel11.TabIndex = 72
        '
        'cmbtiporitenuta
        '
        Me.TableLayoutPanel11.SetColumnSpan(Me.cmbtiporitenuta, 2)
        Me.cmbtiporitenuta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbtiporitenuta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtiporitenuta.DropDownWidth = 450
        Me.cmbtiporitenuta.FormattingEnabled = True
        Me.cmbtiporitenuta.Items.AddRange(New Object() {"", "RT01 - Rit. pers. fisiche", "RT02 - Rit. pers. giurid", "RT03 - Contributo INPS", "RT04 - Contributo ENASARCO", "RT05 - Contributo ENPAM", "RT06 - Altro contributo previdenziale"})
        Me.cmbtiporitenuta.Location = New System.Drawing.Point(3, 19)
        Me.cmbtiporitenuta.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.cmbtiporitenuta.Name = "cmbtiporitenuta"
        Me.cmbtiporitenuta.Size = New System.Drawing.Size(137, 21)
        Me.cmbtiporitenuta.TabIndex = 72
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.TableLayoutPanel11.SetColumnSpan(Me.Label24, 2)
        Me.Label24.Location = New System.Drawing.Point(3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(66, 13)
        Me.Label24.TabIndex = 73
        Me.Label24.Text = "Tipo ritenuta"
        '
        'cmbcauspagrit
        '
        Me.TableLayoutPanel11.SetColumnSpan(Me.cmbcauspagrit, 2)
        Me.cmbcauspagrit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbcauspagrit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcauspagrit.DropDownWidth = 720
        Me.cmbcauspagrit.FormattingEnabled = True
        Me.cmbcauspagrit.Items.AddRange(New Object() {"", "A - Prestazioni di lavoro autonomo rientranti nell’esercizio di arte o professione abituale", resources.GetString("cmbcauspagrit.Items"), "C - Utili derivanti da contratti di associazione in partecipazione e da contratti di cointeressenza, quando l’apporto è costituito esclusivamente dalla prestazione di lavoro", "D - Utili spettanti ai soci promotori e ai soci fondatori delle società di capitali.", "E - Levata di protesti cambiari da parte dei segretari comunali.", "G - Indennità corrisposte per la cessazione di attività sportiva professionale.", "H - Indennità corrisposte per la cessazione dei rapporti di agenzia delle persone fisiche e delle società di persone", "I - Indennità corrisposte per la cessazione da funzioni notarili.", resources.GetString("cmbcauspagrit.Items1"), "M - Prestazioni di lavoro autonomo non esercitate abitualmente", "N - Indennità di trasferta, rimborso forfetario di spese, premi e compensi erogati: .. nell’esercizio diretto di attività sportive dilettantistiche", "O - Prestazioni di lavoro autonomo non esercitate abitualmente, per le quali non sussiste l’obbligo di iscrizione alla gestione separata (Circ. INPS n. 104/2001 Nota 1)", resources.GetString("cmbcauspagrit.Items2"), "Q - Provvigioni corrisposte ad agente o rappresentante di commercio monomandatario.", "R - Provvigioni corrisposte ad agente o rappresentante di commercio plurimandatario", "S - Provvigioni corrisposte a commissionario.", "T - Provvigioni corrisposte a mediatore.", "U - Provvigioni corrisposte a procacciatore di affari.", resources.GetString("cmbcauspagrit.Items3"), "W - Corrispettivi erogati nel 2013 per prestazioni relative a contratti d’appalto cui si sono resi applicabili le disposizioni contenute nell’art. 25-ter D.P.R. 600/1973.", "X - Canoni corrisposti nel 2004 da società o enti residenti, ovvero da stabili organizzazioni di società estere di cui all’art. 26-quater, c. 1, lett. a) e b) D.P.R. 600/1973", "Y - Canoni corrisposti dal 1.01.2005 al 26.07.2005 da soggetti di cui al punto precedente.", "Z - Titolo diverso dai precedenti.", "Q - Provvigioni corrisposte ad agente o rappresentante di commercio monomandatario", "R - Provvigioni corrisposte ad agente o rappresentante di commercio plurimandatario", "S - Provvigioni corrisposte a commissionario", "T - Provvigioni corrisposte a mediatore", "U - Provvigioni corrisposte a procacciatore di affari", resources.GetString("cmbcauspagrit.Items4")})
        Me.cmbcauspagrit.Location = New System.Drawing.Point(3, 62)
        Me.cmbcauspagrit.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.cmbcauspagrit.Name = "cmbcauspagrit"
        Me.cmbcauspagrit.Size = New System.Drawing.Size(137, 21)
        Me.cmbcauspagrit.TabIndex = 55
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.TableLayoutPanel11.SetColumnSpan(Me.Label25, 2)
        Me.Label25.Location = New System.Drawing.Point(3, 43)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(101, 13)
        Me.Label25.TabIndex = 74
        Me.Label25.Text = "Causale pagamento"
        '
        'cmbtipocassa
        '
        Me.TableLayoutPanel11.SetColumnSpan(Me.cmbtipocassa, 2)
        Me.cmbtipocassa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbtipocassa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipocassa.DropDownWidth = 500
        Me.cmbtipocassa.FormattingEnabled = True
        Me.cmbtipocassa.Items.AddRange(New Object() {"", "TC01 - Cassa nazionale previdenza e assistenza avvocati e procuratori legali ", "TC02 - Cassa previdenza dottori commercialisti", "TC03 - Cassa previdenza e assistenza geometri", "TC04 - Cassa nazionale previdenza e assistenza ingegneri e architetti liberi professionisti", "TC05 - Cassa nazionale del notariato", "TC06 - Cassa nazionale previdenza e assistenza ragionieri e periti commerciali", "TC07 - Ente nazionale assistenza agenti e rappresentanti di commercio (ENASARCO)", "TC08 - Ente nazionale previdenza e assistenza consulenti del lavoro (ENPACL)", "TC09 - Ente nazionale previdenza e assistenza medici (ENPAM)", "TC10 - Ente nazionale previdenza e assistenza farmacisti (ENPAF)", "TC11 - Ente nazionale previdenza e assistenza veterinari (ENPAV)", "TC12 - Ente nazionale previdenza e assistenza impiegati dell'agricoltura (ENPAIA)", "TC13 - Fondo previdenza impiegati imprese di spedizione e agenzie marittime", "TC14 - Istituto nazionale previdenza giornalisti italiani (INPGI)", "TC15 - Opera nazionale assistenza orfani sanitari italiani (ONAOSI)", "TC16 - Cassa autonoma assistenza integrativa giornalisti italiani (CASAGIT)", "TC17 - Ente previdenza periti industriali e periti industriali laureati (EPPI)", "TC18 - Ente previdenza e assistenza pluricategoriale (EPAP)", "TC19 - Ente nazionale previdenza e assistenza biologi (ENPAB)", "TC20 - Ente nazionale previdenza e assistenza professione infermieristica (ENPAPI)", "TC21 - Ente nazionale previdenza e assistenza psicologi (ENPAP)", "TC22 - INPS"})
        Me.cmbtipocassa.Location = New System.Drawing.Point(3, 102)
        Me.cmbtipocassa.Name = "cmbtipocassa"
        Me.cmbtipocassa.Size = New System.Drawing.Size(137, 21)
        Me.cmbtipocassa.TabIndex = 75
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 86)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 13)
        Me.Label26.TabIndex = 76
        Me.Label26.Text = "Tipo cassa"
        '
        'txtmagazzino
        '
        Me.txtmagazzino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtmagazzino.Location = New System.Drawing.Point(123, 70)
        Me.txtmagazzino.Name = "txtmagazzino"
        Me.txtmagazzino.ReadOnly = True
        Me.txtmagazzino.Size = New System.Drawing.Size(101, 20)
        Me.txtmagazzino.TabIndex = 58
        '
        'lnktipodocumento
        '
        Me.lnktipodocumento.AutoSize = True
        Me.lnktipodocumento.Location = New System.Drawing.Point(3, 54)
        Me.lnktipodocumento.Name = "lnktipodocumento"
        Me.lnktipodocumento.Size = New System.Drawing.Size(84, 13)
        Me.lnktipodocumento.TabIndex = 59
        Me.lnktipodocumento.TabStop = True
        Me.lnktipodocumento.Text = "Tipo documento"
        '
        'lnkmagazzino
        '
        Me.lnkmagazzino.AutoSize = True
        Me.lnkmagazzino.Location = New System.Drawing.Point(123, 54)
        Me.lnkmagazzino.Name = "lnkmagazzino"
        Me.lnkmagazzino.Size = New System.Drawing.Size(58, 13)
        Me.lnkmagazzino.TabIndex = 60
        Me.lnkmagazzino.TabStop = True
        Me.lnkmagazzino.Text = "Magazzino"
        '
        'lnksoggetto
        '
        Me.lnksoggetto.AutoSize = True
        Me.lnksoggetto.Location = New System.Drawing.Point(230, 54)
        Me.lnksoggetto.Name = "lnksoggetto"
        Me.lnksoggetto.Size = New System.Drawing.Size(50, 13)
        Me.lnksoggetto.TabIndex = 61
        Me.lnksoggetto.TabStop = True
        Me.lnksoggetto.Text = "Soggetto"
        '
        'txtlistino
        '
        Me.txtlistino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtlistino.Location = New System.Drawing.Point(379, 70)
        Me.txtlistino.Name = "txtlistino"
        Me.txtlistino.ReadOnly = True
        Me.txtlistino.Size = New System.Drawing.Size(97, 20)
        Me.txtlistino.TabIndex = 62
        '
        'lnklistino
        '
        Me.lnklistino.AutoSize = True
        Me.lnklistino.Location = New System.Drawing.Point(379, 54)
        Me.lnklistino.Name = "lnklistino"
        Me.lnklistino.Size = New System.Drawing.Size(37, 13)
        Me.lnklistino.TabIndex = 63
        Me.lnklistino.TabStop = True
        Me.lnklistino.Text = "Listino"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(482, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "Data op."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(586, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 65
        Me.Label2.Text = "Data doc."
        '
        'lnklettera
        '
        Me.lnklettera.AutoSize = True
        Me.lnklettera.Location = New System.Drawing.Point(796, 54)
        Me.lnklettera.Name = "lnklettera"
        Me.lnklettera.Size = New System.Drawing.Size(40, 13)
        Me.lnklettera.TabIndex = 66
        Me.lnklettera.TabStop = True
        Me.lnklettera.Text = "Lettera"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel10.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 89.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtpercritacc, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtpercimpcalcolo, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtpercaliqcassa, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lnkaliquoteivacassa, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label16, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label32, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txtimportobollo, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.txttotivacassa, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.txtaliquotacassa, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label27, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtimpobilecassadiCalcolo, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label33, 0, 3)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 492)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 8
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(221, 255)
        Me.TableLayoutPanel2.TabIndex = 67
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label7.Location = New System.Drawing.Point(17, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 26)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "%Rit. acconto"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label8.Location = New System.Drawing.Point(4, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 26)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "% Imp. di calcolo"
        '
        'txtpercritacc
        '
        Me.txtpercritacc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpercritacc.Location = New System.Drawing.Point(96, 3)
        Me.txtpercritacc.Name = "txtpercritacc"
        Me.txtpercritacc.Size = New System.Drawing.Size(83, 20)
        Me.txtpercritacc.TabIndex = 2
        '
        'txtpercimpcalcolo
        '
        Me.txtpercimpcalcolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpercimpcalcolo.Location = New System.Drawing.Point(96, 29)
        Me.txtpercimpcalcolo.Name = "txtpercimpcalcolo"
        Me.txtpercimpcalcolo.Size = New System.Drawing.Size(83, 20)
        Me.txtpercimpcalcolo.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "% Aliquota cassa"
        '
        'txtpercaliqcassa
        '
        Me.txtpercaliqcassa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpercaliqcassa.Location = New System.Drawing.Point(96, 55)
        Me.txtpercaliqcassa.Name = "txtpercaliqcassa"
        Me.txtpercaliqcassa.Size = New System.Drawing.Size(83, 20)
        Me.txtpercaliqcassa.TabIndex = 5
        '
        'lnkaliquoteivacassa
        '
        Me.lnkaliquoteivacassa.AutoSize = True
        Me.lnkaliquoteivacassa.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkaliquoteivacassa.Location = New System.Drawing.Point(28, 104)
        Me.lnkaliquoteivacassa.Name = "lnkaliquoteivacassa"
        Me.lnkaliquoteivacassa.Size = New System.Drawing.Size(62, 26)
        Me.lnkaliquoteivacassa.TabIndex = 68
        Me.lnkaliquoteivacassa.TabStop = True
        Me.lnkaliquoteivacassa.Text = "Aliquota iva"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label16.Location = New System.Drawing.Point(5, 130)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(85, 26)
        Me.Label16.TabIndex = 70
        Me.Label16.Text = "Totale iva cassa"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label32.Location = New System.Drawing.Point(60, 156)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(30, 26)
        Me.Label32.TabIndex = 73
        Me.Label32.Text = "Bollo"
        '
        'txtimportobollo
        '
        Me.txtimportobollo.Location = New System.Drawing.Point(96, 159)
        Me.txtimportobollo.Name = "txtimportobollo"
        Me.txtimportobollo.Size = New System.Drawing.Size(83, 20)
        Me.txtimportobollo.TabIndex = 71
        '
        'txttotivacassa
        '
        Me.txttotivacassa.Location = New System.Drawing.Point(96, 133)
        Me.txttotivacassa.Name = "txttotivacassa"
        Me.txttotivacassa.ReadOnly = True
        Me.txttotivacassa.Size = New System.Drawing.Size(83, 20)
        Me.txttotivacassa.TabIndex = 74
        Me.txttotivacassa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtaliquotacassa
        '
        Me.txtaliquotacassa.Location = New System.Drawing.Point(96, 107)
        Me.txtaliquotacassa.Name = "txtaliquotacassa"
        Me.txtaliquotacassa.ReadOnly = True
        Me.txtaliquotacassa.Size = New System.Drawing.Size(83, 20)
        Me.txtaliquotacassa.TabIndex = 69
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(185, 78)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(0, 13)
        Me.Label27.TabIndex = 72
        '
        'txtimpobilecassadiCalcolo
        '
        Me.txtimpobilecassadiCalcolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtimpobilecassadiCalcolo.Location = New System.Drawing.Point(96, 81)
        Me.txtimpobilecassadiCalcolo.Name = "txtimpobilecassadiCalcolo"
        Me.txtimpobilecassadiCalcolo.Size = New System.Drawing.Size(83, 20)
        Me.txtimpobilecassadiCalcolo.TabIndex = 75
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(3, 78)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(85, 13)
        Me.Label33.TabIndex = 76
        Me.Label33.Text = "Imponibile cassa"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel10.SetColumnSpan(Me.TableLayoutPanel7, 2)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.lnknomeclatoremagazzino, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txtnomeclatore, 0, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 97)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(221, 57)
        Me.TableLayoutPanel7.TabIndex = 68
        '
        'lnknomeclatoremagazzino
        '
        Me.lnknomeclatoremagazzino.AutoSize = True
        Me.lnknomeclatoremagazzino.Location = New System.Drawing.Point(3, 0)
        Me.lnknomeclatoremagazzino.Name = "lnknomeclatoremagazzino"
        Me.lnknomeclatoremagazzino.Size = New System.Drawing.Size(120, 13)
        Me.lnknomeclatoremagazzino.TabIndex = 0
        Me.lnknomeclatoremagazzino.TabStop = True
        Me.lnknomeclatoremagazzino.Text = "Nomeclatore magazzino"
        '
        'txtnomeclatore
        '
        Me.txtnomeclatore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnomeclatore.Location = New System.Drawing.Point(3, 16)
        Me.txtnomeclatore.Multiline = True
        Me.txtnomeclatore.Name = "txtnomeclatore"
        Me.txtnomeclatore.ReadOnly = True
        Me.txtnomeclatore.Size = New System.Drawing.Size(215, 38)
        Me.txtnomeclatore.TabIndex = 1
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 5
        Me.TableLayoutPanel10.SetColumnSpan(Me.TableLayoutPanel8, 5)
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 234.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.cmbesigibilita, 4, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.lnkagente, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.txtagente, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label14, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.txtdataprot, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.txtnumprot, 2, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label15, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.chkcescomm, 3, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label18, 4, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(379, 97)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(589, 57)
        Me.TableLayoutPanel8.TabIndex = 69
        '
        'cmbesigibilita
        '
        Me.cmbesigibilita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbesigibilita.FormattingEnabled = True
        Me.cmbesigibilita.Items.AddRange(New Object() {"I  - Immediata", "D - Differita", "S - Scissione"})
        Me.cmbesigibilita.Location = New System.Drawing.Point(405, 16)
        Me.cmbesigibilita.Name = "cmbesigibilita"
        Me.cmbesigibilita.Size = New System.Drawing.Size(106, 21)
        Me.cmbesigibilita.TabIndex = 56
        '
        'lnkagente
        '
        Me.lnkagente.AutoSize = True
        Me.lnkagente.Location = New System.Drawing.Point(3, 0)
        Me.lnkagente.Name = "lnkagente"
        Me.lnkagente.Size = New System.Drawing.Size(41, 13)
        Me.lnkagente.TabIndex = 0
        Me.lnkagente.TabStop = True
        Me.lnkagente.Text = "Agente"
        '
        'txtagente
        '
        Me.txtagente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtagente.Location = New System.Drawing.Point(3, 16)
        Me.txtagente.Name = "txtagente"
        Me.txtagente.ReadOnly = True
        Me.txtagente.Size = New System.Drawing.Size(128, 20)
        Me.txtagente.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(137, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Data protocollo"
        '
        'txtdataprot
        '
        Me.txtdataprot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdataprot.Location = New System.Drawing.Point(137, 16)
        Me.txtdataprot.Mask = "00/00/0000"
        Me.txtdataprot.Name = "txtdataprot"
        Me.txtdataprot.Size = New System.Drawing.Size(79, 20)
        Me.txtdataprot.TabIndex = 4
        Me.txtdataprot.ValidatingType = GetType(Date)
        '
        'txtnumprot
        '
        Me.txtnumprot.Location = New System.Drawing.Point(222, 16)
        Me.txtnumprot.Name = "txtnumprot"
        Me.txtnumprot.Size = New System.Drawing.Size(67, 20)
        Me.txtnumprot.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(222, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(68, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "N° protocollo"
        '
        'chkcescomm
        '
        Me.chkcescomm.AutoSize = True
        Me.chkcescomm.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcescomm.ForeColor = System.Drawing.Color.Maroon
        Me.chkcescomm.Location = New System.Drawing.Point(296, 16)
        Me.chkcescomm.Name = "chkcescomm"
        Me.chkcescomm.Size = New System.Drawing.Size(103, 16)
        Me.chkcescomm.TabIndex = 6
        Me.chkcescomm.Text = "Inverti Cedente"
        Me.chkcescomm.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(405, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(68, 13)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "Esigibilità Iva"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 2
        Me.TableLayoutPanel10.SetColumnSpan(Me.TableLayoutPanel9, 2)
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Label21, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.chkpagato, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.chkdicintendo, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.chkevaso, 0, 2)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(379, 492)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 4
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(201, 255)
        Me.TableLayoutPanel9.TabIndex = 70
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.TableLayoutPanel9.SetColumnSpan(Me.Label21, 2)
        Me.Label21.ForeColor = System.Drawing.Color.Maroon
        Me.Label21.Location = New System.Drawing.Point(3, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(121, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Impostazioni documento"
        '
        'chkpagato
        '
        Me.chkpagato.AutoSize = True
        Me.chkpagato.Location = New System.Drawing.Point(3, 16)
        Me.chkpagato.Name = "chkpagato"
        Me.chkpagato.Size = New System.Drawing.Size(60, 17)
        Me.chkpagato.TabIndex = 72
        Me.chkpagato.Text = "Pagato"
        Me.chkpagato.UseVisualStyleBackColor = True
        '
        'chkdicintendo
        '
        Me.chkdicintendo.AutoSize = True
        Me.TableLayoutPanel9.SetColumnSpan(Me.chkdicintendo, 2)
        Me.chkdicintendo.Location = New System.Drawing.Point(3, 62)
        Me.chkdicintendo.Name = "chkdicintendo"
        Me.chkdicintendo.Size = New System.Drawing.Size(136, 17)
        Me.chkdicintendo.TabIndex = 73
        Me.chkdicintendo.Text = "Dichiarazione d'intendo"
        Me.chkdicintendo.UseVisualStyleBackColor = True
        '
        'chkevaso
        '
        Me.chkevaso.AutoSize = True
        Me.chkevaso.Location = New System.Drawing.Point(3, 39)
        Me.chkevaso.Name = "chkevaso"
        Me.chkevaso.Size = New System.Drawing.Size(56, 17)
        Me.chkevaso.TabIndex = 74
        Me.chkevaso.Text = "Evaso"
        Me.chkevaso.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel10.SetColumnSpan(Me.TableLayoutPanel1, 3)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 156.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txttotimponibile, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txttotritenuta, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txttotimposta, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txttotdocumento, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtimponibilecassa, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnettoapagare, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label22, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel16, 1, 6)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(586, 492)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(382, 255)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label4.Location = New System.Drawing.Point(11, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 26)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Totale Imponibile"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label5.Location = New System.Drawing.Point(21, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 26)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Totale Imposta"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label6.Location = New System.Drawing.Point(3, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 26)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Totale Documento"
        '
        'txttotimponibile
        '
        Me.txttotimponibile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotimponibile.Location = New System.Drawing.Point(104, 3)
        Me.txttotimponibile.Name = "txttotimponibile"
        Me.txttotimponibile.ReadOnly = True
        Me.txttotimponibile.Size = New System.Drawing.Size(118, 20)
        Me.txttotimponibile.TabIndex = 3
        Me.txttotimponibile.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttotritenuta
        '
        Me.txttotritenuta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotritenuta.Location = New System.Drawing.Point(104, 107)
        Me.txttotritenuta.Name = "txttotritenuta"
        Me.txttotritenuta.ReadOnly = True
        Me.txttotritenuta.Size = New System.Drawing.Size(118, 20)
        Me.txttotritenuta.TabIndex = 4
        Me.txttotritenuta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttotimposta
        '
        Me.txttotimposta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotimposta.Location = New System.Drawing.Point(104, 55)
        Me.txttotimposta.Name = "txttotimposta"
        Me.txttotimposta.ReadOnly = True
        Me.txttotimposta.Size = New System.Drawing.Size(118, 20)
        Me.txttotimposta.TabIndex = 4
        Me.txttotimposta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttotdocumento
        '
        Me.txttotdocumento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttotdocumento.Location = New System.Drawing.Point(104, 81)
        Me.txttotdocumento.Name = "txttotdocumento"
        Me.txttotdocumento.ReadOnly = True
        Me.txttotdocumento.Size = New System.Drawing.Size(118, 20)
        Me.txttotdocumento.TabIndex = 5
        Me.txttotdocumento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label9.Location = New System.Drawing.Point(18, 104)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 26)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Totale Ritenuta"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label11.Location = New System.Drawing.Point(29, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 26)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Totale Cassa"
        '
        'txtimponibilecassa
        '
        Me.txtimponibilecassa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtimponibilecassa.Location = New System.Drawing.Point(104, 29)
        Me.txtimponibilecassa.Name = "txtimponibilecassa"
        Me.txtimponibilecassa.ReadOnly = True
        Me.txtimponibilecassa.Size = New System.Drawing.Size(118, 20)
        Me.txtimponibilecassa.TabIndex = 8
        Me.txtimponibilecassa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label12.Location = New System.Drawing.Point(20, 130)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(78, 26)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Netto a pagare"
        '
        'txtnettoapagare
        '
        Me.txtnettoapagare.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnettoapagare.Location = New System.Drawing.Point(104, 133)
        Me.txtnettoapagare.Name = "txtnettoapagare"
        Me.txtnettoapagare.ReadOnly = True
        Me.txtnettoapagare.Size = New System.Drawing.Size(118, 20)
        Me.txtnettoapagare.TabIndex = 10
        Me.txtnettoapagare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label22.Location = New System.Drawing.Point(45, 156)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 99)
        Me.Label22.TabIndex = 11
        Me.Label22.Text = "Arrotonda"
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 2
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.txtarrotonda, 0, 0)
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(104, 159)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 1
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(118, 33)
        Me.TableLayoutPanel16.TabIndex = 73
        '
        'txtarrotonda
        '
        Me.txtarrotonda.Location = New System.Drawing.Point(3, 3)
        Me.txtarrotonda.Name = "txtarrotonda"
        Me.txtarrotonda.Size = New System.Drawing.Size(46, 20)
        Me.txtarrotonda.TabIndex = 12
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dtgridarticolitrovati)
        Me.Panel2.Controls.Add(Me.ToolStrip4)
        Me.Panel2.Location = New System.Drawing.Point(1175, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(215, 171)
        Me.Panel2.TabIndex = 53
        Me.Panel2.Visible = False
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsindietroarticolitrovati})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(215, 54)
        Me.ToolStrip4.TabIndex = 43
        '
        'tlsindietroarticolitrovati
        '
        Me.tlsindietroarticolitrovati.Image = My.Resources.Resources.indietr32
        Me.tlsindietroarticolitrovati.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsindietroarticolitrovati.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsindietroarticolitrovati.Name = "tlsindietroarticolitrovati"
        Me.tlsindietroarticolitrovati.Size = New System.Drawing.Size(52, 51)
        Me.tlsindietroarticolitrovati.Text = "Indietro"
        Me.tlsindietroarticolitrovati.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dtgrid)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.ToolStrip5)
        Me.Panel4.Location = New System.Drawing.Point(1000, 246)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(399, 331)
        Me.Panel4.TabIndex = 54
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsseltutto, Me.tlsdeseltutto, Me.tlsselrigheselezionate, Me.tlsdeselrigheselezionate, Me.FatturazioneElettronicaToolStripMenuItem, Me.StampaToolStripMenuItem, Me.DuplicaDocumentoToolStripMenuItem, Me.TrasformaDocumentiToolStripMenuItem, Me.DocumentoAgganciatoToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(240, 224)
        '
        'tlsseltutto
        '
        Me.tlsseltutto.Name = "tlsseltutto"
        Me.tlsseltutto.Size = New System.Drawing.Size(239, 22)
        Me.tlsseltutto.Text = "Seleziona tutto"
        '
        'tlsdeseltutto
        '
        Me.tlsdeseltutto.Name = "tlsdeseltutto"
        Me.tlsdeseltutto.Size = New System.Drawing.Size(239, 22)
        Me.tlsdeseltutto.Text = "Deseleziona tutto"
        '
        'tlsselrigheselezionate
        '
        Me.tlsselrigheselezionate.Name = "tlsselrigheselezionate"
        Me.tlsselrigheselezionate.Size = New System.Drawing.Size(239, 22)
        Me.tlsselrigheselezionate.Text = "Seleziona le righe selezionate"
        '
        'tlsdeselrigheselezionate
        '
        Me.tlsdeselrigheselezionate.Name = "tlsdeselrigheselezionate"
        Me.tlsdeselrigheselezionate.Size = New System.Drawing.Size(239, 22)
        Me.tlsdeselrigheselezionate.Text = "Deseleziona le righe selezionate"
        '
        'FatturazioneElettronicaToolStripMenuItem
        '
        Me.FatturazioneElettronicaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneraFileXmlToolStripMenuItem, Me.ImportaFilexmlToolStripMeniItem, Me.VisualizzaInFormatoEgnziaEntrateToolStripMenuItem, Me.VisualizzaInFormatoAssosoftwareToolStripMenuItem, Me.VisualizzaInFormatoPdfToolStripMenuItem, Me.InviaPortaleSdiToolStripMenuItem})
        Me.FatturazioneElettronicaToolStripMenuItem.Name = "FatturazioneElettronicaToolStripMenuItem"
        Me.FatturazioneElettronicaToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.FatturazioneElettronicaToolStripMenuItem.Text = "Fatture elettroniche"
        '
        'GeneraFileXmlToolStripMenuItem
        '
        Me.GeneraFileXmlToolStripMenuItem.Name = "GeneraFileXmlToolStripMenuItem"
        Me.GeneraFileXmlToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.GeneraFileXmlToolStripMenuItem.Text = "Esporta in xml fatture attive"
        '
        'ImportaFilexmlToolStripMeniItem
        '
        Me.ImportaFilexmlToolStripMeniItem.Name = "ImportaFilexmlToolStripMeniItem"
        Me.ImportaFilexmlToolStripMeniItem.Size = New System.Drawing.Size(304, 22)
        Me.ImportaFilexmlToolStripMeniItem.Text = "Importa in xml fattura passiva"
        '
        'VisualizzaInFormatoEgnziaEntrateToolStripMenuItem
        '
        Me.VisualizzaInFormatoEgnziaEntrateToolStripMenuItem.Name = "VisualizzaInFormatoEgnziaEntrateToolStripMenuItem"
        Me.VisualizzaInFormatoEgnziaEntrateToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.VisualizzaInFormatoEgnziaEntrateToolStripMenuItem.Text = "Visualizza fatture in formato agenzia entrate"
        '
        'VisualizzaInFormatoAssosoftwareToolStripMenuItem
        '
        Me.VisualizzaInFormatoAssosoftwareToolStripMenuItem.Name = "VisualizzaInFormatoAssosoftwareToolStripMenuItem"
        Me.VisualizzaInFormatoAssosoftwareToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.VisualizzaInFormatoAssosoftwareToolStripMenuItem.Text = "Visualizza fatture in formato Assosoftware"
        '
        'VisualizzaInFormatoPdfToolStripMenuItem
        '
        Me.VisualizzaInFormatoPdfToolStripMenuItem.Name = "VisualizzaInFormatoPdfToolStripMenuItem"
        Me.VisualizzaInFormatoPdfToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.VisualizzaInFormatoPdfToolStripMenuItem.Text = "Visualizza fatture passive in formato Pdf"
        '
        'InviaPortaleSdiToolStripMenuItem
        '
        Me.InviaPortaleSdiToolStripMenuItem.Name = "InviaPortaleSdiToolStripMenuItem"
        Me.InviaPortaleSdiToolStripMenuItem.Size = New System.Drawing.Size(304, 22)
        Me.InviaPortaleSdiToolStripMenuItem.Text = "Invia fatture a portale Sdi"
        '
        'StampaToolStripMenuItem
        '
        Me.StampaToolStripMenuItem.Name = "StampaToolStripMenuItem"
        Me.StampaToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.StampaToolStripMenuItem.Text = "Stampa"
        '
        'DuplicaDocumentoToolStripMenuItem
        '
        Me.DuplicaDocumentoToolStripMenuItem.Name = "DuplicaDocumentoToolStripMenuItem"
        Me.DuplicaDocumentoToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.DuplicaDocumentoToolStripMenuItem.Text = "Duplica"
        '
        'TrasformaDocumentiToolStripMenuItem
        '
        Me.TrasformaDocumentiToolStripMenuItem.Name = "TrasformaDocumentiToolStripMenuItem"
        Me.TrasformaDocumentiToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.TrasformaDocumentiToolStripMenuItem.Text = "Trasforma documenti"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.lbldoctrovati)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 301)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(399, 30)
        Me.Panel5.TabIndex = 26
        '
        'lbldoctrovati
        '
        Me.lbldoctrovati.Dock = System.Windows.Forms.DockStyle.Left
        Me.lbldoctrovati.Location = New System.Drawing.Point(0, 0)
        Me.lbldoctrovati.Name = "lbldoctrovati"
        Me.lbldoctrovati.Size = New System.Drawing.Size(275, 30)
        Me.lbldoctrovati.TabIndex = 0
        Me.lbldoctrovati.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip5
        '
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsnuovo, Me.tlsdettagli, Me.ToolStripSeparator1, Me.tlselimina, Me.tlsfiltra, Me.tlspulisci})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(399, 54)
        Me.ToolStrip5.TabIndex = 25
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'tlsnuovo
        '
        Me.tlsnuovo.Image = My.Resources.Resources.add132
        Me.tlsnuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsnuovo.Name = "tlsnuovo"
        Me.tlsnuovo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.tlsnuovo.Size = New System.Drawing.Size(70, 51)
        Me.tlsnuovo.Text = "Aggiungi"
        Me.tlsnuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlsdettagli
        '
        Me.tlsdettagli.Image = My.Resources.Resources.edit32
        Me.tlsdettagli.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsdettagli.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsdettagli.Name = "tlsdettagli"
        Me.tlsdettagli.Size = New System.Drawing.Size(58, 51)
        Me.tlsdettagli.Text = "Modifica"
        Me.tlsdettagli.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'tlselimina
        '
        Me.tlselimina.Image = My.Resources.Resources.if_delete_outline_216169
        Me.tlselimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlselimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlselimina.Name = "tlselimina"
        Me.tlselimina.Size = New System.Drawing.Size(50, 51)
        Me.tlselimina.Text = "Elimina"
        Me.tlselimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlsfiltra
        '
        Me.tlsfiltra.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneraleToolStripMenuItem, Me.PosizioniToolStripMenuItem})
        Me.tlsfiltra.Image = My.Resources.Resources.filtro
        Me.tlsfiltra.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsfiltra.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsfiltra.Name = "tlsfiltra"
        Me.tlsfiltra.Size = New System.Drawing.Size(49, 51)
        Me.tlsfiltra.Text = "Filtra"
        Me.tlsfiltra.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'GeneraleToolStripMenuItem
        '
        Me.GeneraleToolStripMenuItem.Name = "GeneraleToolStripMenuItem"
        Me.GeneraleToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.GeneraleToolStripMenuItem.Text = "Generale"
        '
        'PosizioniToolStripMenuItem
        '
        Me.PosizioniToolStripMenuItem.Name = "PosizioniToolStripMenuItem"
        Me.PosizioniToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PosizioniToolStripMenuItem.Text = "Posizioni"
        '
        'tlspulisci
        '
        Me.tlspulisci.Image = My.Resources.Resources.annull44a
        Me.tlspulisci.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlspulisci.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlspulisci.Name = "tlspulisci"
        Me.tlspulisci.Size = New System.Drawing.Size(52, 51)
        Me.tlspulisci.Text = "Annulla"
        Me.tlspulisci.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lblattesa)
        Me.Panel6.Controls.Add(Me.ProgressBar1)
        Me.Panel6.Location = New System.Drawing.Point(1021, 164)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(504, 88)
        Me.Panel6.TabIndex = 55
        Me.Panel6.Visible = False
        '
        'lblattesa
        '
        Me.lblattesa.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblattesa.Location = New System.Drawing.Point(196, 7)
        Me.lblattesa.Name = "lblattesa"
        Me.lblattesa.Size = New System.Drawing.Size(100, 23)
        Me.lblattesa.TabIndex = 2
        Me.lblattesa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblattesa.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 33)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(499, 23)
        Me.ProgressBar1.TabIndex = 1
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label34)
        Me.Panel7.Location = New System.Drawing.Point(177, 12)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(629, 71)
        Me.Panel7.TabIndex = 56
        Me.Panel7.Visible = False
        '
        'Label34
        '
        Me.Label34.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(232, 27)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(177, 25)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Attendere........."
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sel, Me.DataGridViewTextBoxColumn1, Me.anno, Me.Documento, Me.DataGridViewTextBoxColumn2, Me.numero, Me.Lettera, Me.Soggetto, Me.Netto, Me.stato, Me.idsdi, Me.fkanagrafica})
        Me.dtgrid.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.LightGray
        Me.dtgrid.Location = New System.Drawing.Point(0, 54)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(399, 247)
        Me.dtgrid.TabIndex = 19
        '
        'sel
        '
        Me.sel.FillWeight = 20.0!
        Me.sel.HeaderText = ""
        Me.sel.Name = "sel"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "id"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'anno
        '
        Me.anno.HeaderText = "anno"
        Me.anno.Name = "anno"
        Me.anno.ReadOnly = True
        Me.anno.Visible = False
        '
        'Documento
        '
        Me.Documento.FillWeight = 40.0!
        Me.Documento.HeaderText = "Documento"
        Me.Documento.Name = "Documento"
        Me.Documento.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn2.FillWeight = 20.0!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Data"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'numero
        '
        Me.numero.FillWeight = 10.0!
        Me.numero.HeaderText = "Numero"
        Me.numero.Name = "numero"
        Me.numero.ReadOnly = True
        '
        'Lettera
        '
        Me.Lettera.FillWeight = 8.0!
        Me.Lettera.HeaderText = "Lett."
        Me.Lettera.Name = "Lettera"
        Me.Lettera.ReadOnly = True
        '
        'Soggetto
        '
        Me.Soggetto.HeaderText = "Soggetto"
        Me.Soggetto.Name = "Soggetto"
        Me.Soggetto.ReadOnly = True
        '
        'Netto
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        Me.Netto.DefaultCellStyle = DataGridViewCellStyle4
        Me.Netto.FillWeight = 30.0!
        Me.Netto.HeaderText = "Netto a pagare"
        Me.Netto.Name = "Netto"
        Me.Netto.ReadOnly = True
        '
        'stato
        '
        Me.stato.FillWeight = 50.0!
        Me.stato.HeaderText = "Stato"
        Me.stato.Name = "stato"
        Me.stato.ReadOnly = True
        '
        'idsdi
        '
        Me.idsdi.HeaderText = "idsdi"
        Me.idsdi.Name = "idsdi"
        Me.idsdi.Visible = False
        '
        'fkanagrafica
        '
        Me.fkanagrafica.HeaderText = "fkanagrafica"
        Me.fkanagrafica.Name = "fkanagrafica"
        Me.fkanagrafica.Visible = False
        '
        'dtgridarticolitrovati
        '
        Me.dtgridarticolitrovati.AllowUserToAddRows = False
        Me.dtgridarticolitrovati.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridarticolitrovati.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dtgridarticolitrovati.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgridarticolitrovati.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgridarticolitrovati.BackgroundColor = System.Drawing.Color.White
        Me.dtgridarticolitrovati.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgridarticolitrovati.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridarticolitrovati.DefaultCellStyle = DataGridViewCellStyle6
        Me.dtgridarticolitrovati.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgridarticolitrovati.GridColor = System.Drawing.Color.LightGray
        Me.dtgridarticolitrovati.Location = New System.Drawing.Point(0, 54)
        Me.dtgridarticolitrovati.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgridarticolitrovati.Name = "dtgridarticolitrovati"
        Me.dtgridarticolitrovati.ReadOnly = True
        Me.dtgridarticolitrovati.RowHeadersVisible = False
        Me.dtgridarticolitrovati.RowTemplate.Height = 24
        Me.dtgridarticolitrovati.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgridarticolitrovati.Size = New System.Drawing.Size(215, 117)
        Me.dtgridarticolitrovati.TabIndex = 27
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "id"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Visible = False
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.FillWeight = 30.0!
        Me.DataGridViewTextBoxColumn10.HeaderText = "Codice"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Denominazione"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'dtgridcorpo
        '
        Me.dtgridcorpo.AllowUserToDeleteRows = False
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridcorpo.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dtgridcorpo.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgridcorpo.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgridcorpo.BackgroundColor = System.Drawing.Color.White
        Me.dtgridcorpo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgridcorpo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idrigo, Me.codice, Me.barcode, Me.fklotto, Me.Column3, Me.fkimballo, Me.dsimballo, Me.fksottoimballo, Me.sottoimballo, Me.pesonettoimballo, Me.pesolordoimballo, Me.fkped, Me.tipoped, Me.fkimb, Me.imballo, Me.fkart, Me.Column2, Me.annt, Me.um, Me.colore, Me.taglia, Me.pd, Me.colli1, Me.totcolli, Me.psnt, Me.peso_lrd, Me.pz, Me.prezzoivato, Me.sc, Me.prezzoscont, Me.tipoacqusito, Me.prezzoacquisto, Me.pzord, Me.diffacqord, Me.utl, Me.utilpercrg, Me.importo, Me.totaleivato, Me.totaleimposta, Me.totalenettoacquisto, Me.fkiva, Me.codiva, Me.descrizione_iva, Me.iva, Me.contcolli, Me.poszn, Me.targa, Me.movmag, Me.spacc, Me.rigoritacc, Me.immagine, Me.colorericerca, Me.scalarinoricerca, Me.lottorec, Me.rigoddt, Me.testataddt, Me.annoddt})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridcorpo.DefaultCellStyle = DataGridViewCellStyle8
        Me.dtgridcorpo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgridcorpo.GridColor = System.Drawing.Color.DarkGray
        Me.dtgridcorpo.Location = New System.Drawing.Point(3, 20)
        Me.dtgridcorpo.Name = "dtgridcorpo"
        Me.dtgridcorpo.RowTemplate.Height = 24
        Me.dtgridcorpo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgridcorpo.Size = New System.Drawing.Size(951, 252)
        Me.dtgridcorpo.TabIndex = 54
        '
        'idrigo
        '
        Me.idrigo.HeaderText = "id"
        Me.idrigo.Name = "idrigo"
        Me.idrigo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.idrigo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.idrigo.Visible = False
        '
        'codice
        '
        Me.codice.FillWeight = 30.0!
        Me.codice.HeaderText = "Codice"
        Me.codice.Name = "codice"
        '
        'barcode
        '
        Me.barcode.FillWeight = 45.0!
        Me.barcode.HeaderText = "Barcode"
        Me.barcode.Name = "barcode"
        '
        'fklotto
        '
        Me.fklotto.FillWeight = 20.0!
        Me.fklotto.HeaderText = "fklotto"
        Me.fklotto.Name = "fklotto"
        Me.fklotto.Visible = False
        '
        'Column3
        '
        Me.Column3.FillWeight = 50.0!
        Me.Column3.HeaderText = "Lotto"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'fkimballo
        '
        Me.fkimballo.HeaderText = "fkimballo"
        Me.fkimballo.Name = "fkimballo"
        Me.fkimballo.Visible = False
        '
        'dsimballo
        '
        Me.dsimballo.FillWeight = 50.0!
        Me.dsimballo.HeaderText = "Imballo"
        Me.dsimballo.Name = "dsimballo"
        Me.dsimballo.ReadOnly = True
        '
        'fksottoimballo
        '
        Me.fksottoimballo.HeaderText = "fksottoimballo"
        Me.fksottoimballo.Name = "fksottoimballo"
        Me.fksottoimballo.Visible = False
        '
        'sottoimballo
        '
        Me.sottoimballo.FillWeight = 40.0!
        Me.sottoimballo.HeaderText = "Sottimballo"
        Me.sottoimballo.Name = "sottoimballo"
        '
        'pesonettoimballo
        '
        Me.pesonettoimballo.FillWeight = 25.0!
        Me.pesonettoimballo.HeaderText = "Netto Imb."
        Me.pesonettoimballo.Name = "pesonettoimballo"
        Me.pesonettoimballo.ReadOnly = True
        Me.pesonettoimballo.Visible = False
        '
        'pesolordoimballo
        '
        Me.pesolordoimballo.FillWeight = 25.0!
        Me.pesolordoimballo.HeaderText = "Lordo Imb"
        Me.pesolordoimballo.Name = "pesolordoimballo"
        Me.pesolordoimballo.ReadOnly = True
        Me.pesolordoimballo.Visible = False
        '
        'fkped
        '
        Me.fkped.HeaderText = "fkpedana"
        Me.fkped.Name = "fkped"
        Me.fkped.Visible = False
        '
        'tipoped
        '
        Me.tipoped.FillWeight = 35.0!
        Me.tipoped.HeaderText = "Pedana"
        Me.tipoped.Name = "tipoped"
        '
        'fkimb
        '
        Me.fkimb.HeaderText = "fkrecipiente"
        Me.fkimb.Name = "fkimb"
        Me.fkimb.Visible = False
        '
        'imballo
        '
        Me.imballo.FillWeight = 30.0!
        Me.imballo.HeaderText = "Recipiente"
        Me.imballo.Name = "imballo"
        Me.imballo.ReadOnly = True
        Me.imballo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.imballo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'fkart
        '
        Me.fkart.HeaderText = "fkarticolo"
        Me.fkart.Name = "fkart"
        Me.fkart.Visible = False
        '
        'Column2
        '
        Me.Column2.HeaderText = "Descrizione"
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'annt
        '
        Me.annt.FillWeight = 20.0!
        Me.annt.HeaderText = "Annata"
        Me.annt.Name = "annt"
        '
        'um
        '
        Me.um.FillWeight = 10.0!
        Me.um.HeaderText = "Um"
        Me.um.Name = "um"
        Me.um.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.um.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'colore
        '
        Me.colore.FillWeight = 30.0!
        Me.colore.HeaderText = "Colore"
        Me.colore.Name = "colore"
        '
        'taglia
        '
        Me.taglia.FillWeight = 20.0!
        Me.taglia.HeaderText = "Taglia"
        Me.taglia.Name = "taglia"
        '
        'pd
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pd.DefaultCellStyle = DataGridViewCellStyle9
        Me.pd.FillWeight = 20.0!
        Me.pd.HeaderText = "N°Ped."
        Me.pd.Name = "pd"
        '
        'colli1
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.colli1.DefaultCellStyle = DataGridViewCellStyle10
        Me.colli1.FillWeight = 20.0!
        Me.colli1.HeaderText = "N°Colli"
        Me.colli1.Name = "colli1"
        '
        'totcolli
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.totcolli.DefaultCellStyle = DataGridViewCellStyle11
        Me.totcolli.FillWeight = 30.0!
        Me.totcolli.HeaderText = "Tot.Colli"
        Me.totcolli.Name = "totcolli"
        Me.totcolli.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.totcolli.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'psnt
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.psnt.DefaultCellStyle = DataGridViewCellStyle12
        Me.psnt.FillWeight = 30.0!
        Me.psnt.HeaderText = "Qtà. Net."
        Me.psnt.Name = "psnt"
        Me.psnt.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.psnt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'peso_lrd
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.peso_lrd.DefaultCellStyle = DataGridViewCellStyle13
        Me.peso_lrd.FillWeight = 30.0!
        Me.peso_lrd.HeaderText = "Qtà. Lrd."
        Me.peso_lrd.Name = "peso_lrd"
        Me.peso_lrd.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.peso_lrd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'pz
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pz.DefaultCellStyle = DataGridViewCellStyle14
        Me.pz.FillWeight = 30.0!
        Me.pz.HeaderText = "Prezzo Net."
        Me.pz.Name = "pz"
        Me.pz.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.pz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'prezzoivato
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        Me.prezzoivato.DefaultCellStyle = DataGridViewCellStyle15
        Me.prezzoivato.FillWeight = 30.0!
        Me.prezzoivato.HeaderText = "Prezzo Iv."
        Me.prezzoivato.Name = "prezzoivato"
        Me.prezzoivato.Visible = False
        '
        'sc
        '
        Me.sc.FillWeight = 25.0!
        Me.sc.HeaderText = "Sc."
        Me.sc.Name = "sc"
        Me.sc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.sc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'prezzoscont
        '
        Me.prezzoscont.FillWeight = 30.0!
        Me.prezzoscont.HeaderText = "Prezzo scont"
        Me.prezzoscont.Name = "prezzoscont"
        Me.prezzoscont.ReadOnly = True
        Me.prezzoscont.Visible = False
        '
        'tipoacqusito
        '
        Me.tipoacqusito.FillWeight = 15.0!
        Me.tipoacqusito.HeaderText = "Offerta"
        Me.tipoacqusito.Name = "tipoacqusito"
        '
        'prezzoacquisto
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.prezzoacquisto.DefaultCellStyle = DataGridViewCellStyle16
        Me.prezzoacquisto.FillWeight = 30.0!
        Me.prezzoacquisto.HeaderText = "Prezzo Acq."
        Me.prezzoacquisto.Name = "prezzoacquisto"
        '
        'pzord
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pzord.DefaultCellStyle = DataGridViewCellStyle17
        Me.pzord.FillWeight = 30.0!
        Me.pzord.HeaderText = "Prezzo Ord."
        Me.pzord.Name = "pzord"
        '
        'diffacqord
        '
        Me.diffacqord.FillWeight = 30.0!
        Me.diffacqord.HeaderText = "Differenza"
        Me.diffacqord.Name = "diffacqord"
        Me.diffacqord.ReadOnly = True
        '
        'utl
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        Me.utl.DefaultCellStyle = DataGridViewCellStyle18
        Me.utl.FillWeight = 35.0!
        Me.utl.HeaderText = "Utile E."
        Me.utl.Name = "utl"
        Me.utl.ReadOnly = True
        '
        'utilpercrg
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N0"
        Me.utilpercrg.DefaultCellStyle = DataGridViewCellStyle19
        Me.utilpercrg.FillWeight = 30.0!
        Me.utilpercrg.HeaderText = "Utile %."
        Me.utilpercrg.Name = "utilpercrg"
        Me.utilpercrg.ReadOnly = True
        '
        'importo
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        Me.importo.DefaultCellStyle = DataGridViewCellStyle20
        Me.importo.FillWeight = 35.0!
        Me.importo.HeaderText = "Totale Net."
        Me.importo.Name = "importo"
        Me.importo.ReadOnly = True
        '
        'totaleivato
        '
        Me.totaleivato.FillWeight = 35.0!
        Me.totaleivato.HeaderText = "Totale Iv."
        Me.totaleivato.Name = "totaleivato"
        Me.totaleivato.ReadOnly = True
        '
        'totaleimposta
        '
        Me.totaleimposta.FillWeight = 35.0!
        Me.totaleimposta.HeaderText = "Imposta"
        Me.totaleimposta.Name = "totaleimposta"
        Me.totaleimposta.ReadOnly = True
        '
        'totalenettoacquisto
        '
        Me.totalenettoacquisto.FillWeight = 35.0!
        Me.totalenettoacquisto.HeaderText = "Netto Acq."
        Me.totalenettoacquisto.Name = "totalenettoacquisto"
        Me.totalenettoacquisto.ReadOnly = True
        '
        'fkiva
        '
        Me.fkiva.HeaderText = "Fkiva"
        Me.fkiva.Name = "fkiva"
        Me.fkiva.Visible = False
        '
        'codiva
        '
        Me.codiva.FillWeight = 30.0!
        Me.codiva.HeaderText = "Cod.Iva"
        Me.codiva.Name = "codiva"
        Me.codiva.ReadOnly = True
        Me.codiva.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.codiva.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'descrizione_iva
        '
        Me.descrizione_iva.HeaderText = "Descrizione iva"
        Me.descrizione_iva.Name = "descrizione_iva"
        Me.descrizione_iva.ReadOnly = True
        Me.descrizione_iva.Visible = False
        '
        'iva
        '
        Me.iva.HeaderText = "Iva"
        Me.iva.Name = "iva"
        Me.iva.ReadOnly = True
        Me.iva.Visible = False
        '
        'contcolli
        '
        Me.contcolli.FillWeight = 20.0!
        Me.contcolli.HeaderText = "C.Col."
        Me.contcolli.Name = "contcolli"
        '
        'poszn
        '
        Me.poszn.FillWeight = 30.0!
        Me.poszn.HeaderText = "Posizione"
        Me.poszn.Name = "poszn"
        '
        'targa
        '
        Me.targa.FillWeight = 30.0!
        Me.targa.HeaderText = "Targa"
        Me.targa.Name = "targa"
        '
        'movmag
        '
        Me.movmag.FillWeight = 10.0!
        Me.movmag.HeaderText = "No. Mag."
        Me.movmag.Name = "movmag"
        '
        'spacc
        '
        Me.spacc.FillWeight = 15.0!
        Me.spacc.HeaderText = "Spese Acc."
        Me.spacc.Name = "spacc"
        '
        'rigoritacc
        '
        Me.rigoritacc.FillWeight = 15.0!
        Me.rigoritacc.HeaderText = "Ritenuta"
        Me.rigoritacc.Name = "rigoritacc"
        Me.rigoritacc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.rigoritacc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'immagine
        '
        Me.immagine.FillWeight = 40.0!
        Me.immagine.HeaderText = ""
        Me.immagine.Name = "immagine"
        '
        'colorericerca
        '
        Me.colorericerca.HeaderText = "colorericerca"
        Me.colorericerca.Name = "colorericerca"
        Me.colorericerca.Visible = False
        '
        'scalarinoricerca
        '
        Me.scalarinoricerca.HeaderText = "scalarinoricerca"
        Me.scalarinoricerca.Name = "scalarinoricerca"
        Me.scalarinoricerca.Visible = False
        '
        'lottorec
        '
        Me.lottorec.HeaderText = "lottorec"
        Me.lottorec.Name = "lottorec"
        Me.lottorec.Visible = False
        '
        'rigoddt
        '
        Me.rigoddt.HeaderText = "rigoddt"
        Me.rigoddt.Name = "rigoddt"
        Me.rigoddt.Visible = False
        '
        'testataddt
        '
        Me.testataddt.HeaderText = "testataddt"
        Me.testataddt.Name = "testataddt"
        Me.testataddt.Visible = False
        '
        'annoddt
        '
        Me.annoddt.HeaderText = "annoddt"
        Me.annoddt.Name = "annoddt"
        Me.annoddt.Visible = False
        '
        'dtgridpag
        '
        Me.dtgridpag.AllowUserToDeleteRows = False
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridpag.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle21
        Me.dtgridpag.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgridpag.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgridpag.BackgroundColor = System.Drawing.Color.White
        Me.dtgridpag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgridpag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.scadenza, Me.saldata, Me.rata, Me.salda, Me.modalita, Me.risorsa, Me.commento, Me.fkrisorsa})
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridpag.DefaultCellStyle = DataGridViewCellStyle22
        Me.dtgridpag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgridpag.GridColor = System.Drawing.SystemColors.Control
        Me.dtgridpag.Location = New System.Drawing.Point(3, 84)
        Me.dtgridpag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgridpag.Name = "dtgridpag"
        Me.dtgridpag.RowTemplate.Height = 24
        Me.dtgridpag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgridpag.Size = New System.Drawing.Size(778, 213)
        Me.dtgridpag.TabIndex = 46
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'scadenza
        '
        DataGridViewCellStyle23.Format = "d"
        Me.scadenza.DefaultCellStyle = DataGridViewCellStyle23
        Me.scadenza.FillWeight = 70.0!
        Me.scadenza.HeaderText = "Scadenza"
        Me.scadenza.Name = "scadenza"
        Me.scadenza.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'saldata
        '
        DataGridViewCellStyle24.Format = "d"
        DataGridViewCellStyle24.NullValue = Nothing
        Me.saldata.DefaultCellStyle = DataGridViewCellStyle24
        Me.saldata.FillWeight = 70.0!
        Me.saldata.HeaderText = "Saldata"
        Me.saldata.Name = "saldata"
        Me.saldata.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.saldata.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'rata
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "N2"
        DataGridViewCellStyle25.NullValue = Nothing
        Me.rata.DefaultCellStyle = DataGridViewCellStyle25
        Me.rata.HeaderText = "Importo"
        Me.rata.Name = "rata"
        '
        'salda
        '
        Me.salda.FillWeight = 60.0!
        Me.salda.HeaderText = "Salda"
        Me.salda.Name = "salda"
        Me.salda.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.salda.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'modalita
        '
        Me.modalita.HeaderText = "Modalità"
        Me.modalita.Items.AddRange(New Object() {"", "Contanti", "Assegno", "Assegno circolare", "Contanti presso Tesoreria", "Bonifico", "Vaglia cambiario", "Bollettino bancario", "Carta di pagamento", "RID", "RID utenze", "RID veloce", "Riba", "MAV", "Quietanza erario", "Giroconto su conti di contabilità speciale", "Domiciliazione bancaria", "Domiciliazione postale", "Bollettino di c/c postale", "SEPA Direct Debit", "SEPA Direct Debit CORE", "SEPA Direct Debit B2B", "Trattenuta su somme già riscosse", "PagoPA"})
        Me.modalita.Name = "modalita"
        Me.modalita.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.modalita.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'risorsa
        '
        Me.risorsa.HeaderText = "Risorsa"
        Me.risorsa.Name = "risorsa"
        Me.risorsa.ReadOnly = True
        '
        'commento
        '
        Me.commento.FillWeight = 230.0!
        Me.commento.HeaderText = "Commento"
        Me.commento.Name = "commento"
        '
        'fkrisorsa
        '
        Me.fkrisorsa.HeaderText = "fkrisorsa"
        Me.fkrisorsa.Name = "fkrisorsa"
        Me.fkrisorsa.Visible = False
        '
        'dtgridddt
        '
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridddt.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle26
        Me.dtgridddt.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgridddt.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgridddt.BackgroundColor = System.Drawing.Color.White
        Me.dtgridddt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgridddt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nmeded, Me.dtorty})
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridddt.DefaultCellStyle = DataGridViewCellStyle27
        Me.dtgridddt.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtgridddt.GridColor = System.Drawing.Color.DarkGray
        Me.dtgridddt.Location = New System.Drawing.Point(3, 56)
        Me.dtgridddt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgridddt.Name = "dtgridddt"
        Me.dtgridddt.RowHeadersVisible = False
        Me.dtgridddt.RowTemplate.Height = 24
        Me.dtgridddt.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgridddt.Size = New System.Drawing.Size(191, 241)
        Me.dtgridddt.TabIndex = 27
        '
        'nmeded
        '
        Me.nmeded.FillWeight = 40.0!
        Me.nmeded.HeaderText = "Numero"
        Me.nmeded.Name = "nmeded"
        '
        'dtorty
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dtorty.DefaultCellStyle = DataGridViewCellStyle28
        Me.dtorty.FillWeight = 30.0!
        Me.dtorty.HeaderText = "Data"
        Me.dtorty.Name = "dtorty"
        '
        'DocumentoAgganciatoToolStripMenuItem
        '
        Me.DocumentoAgganciatoToolStripMenuItem.Name = "DocumentoAgganciatoToolStripMenuItem"
        Me.DocumentoAgganciatoToolStripMenuItem.Size = New System.Drawing.Size(239, 22)
        Me.DocumentoAgganciatoToolStripMenuItem.Text = "Documento agganciato"
        '
        'viewdocumentiGest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1370, 750)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TableLayoutPanel10)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "viewdocumentiGest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gestione documenti"
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel20.ResumeLayout(False)
        Me.TableLayoutPanel20.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel18.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgridarticolitrovati, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgridcorpo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgridpag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgridddt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
