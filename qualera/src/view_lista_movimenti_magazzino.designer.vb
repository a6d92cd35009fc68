Partial Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.txtnop = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkprod = New System.Windows.Forms.CheckBox()
        Me.chkmolite = New System.Windows.Forms.CheckBox()
        Me.chkattivamolito = New System.Windows.Forms.CheckBox()
        Me.chkfatt = New System.Windows.Forms.CheckBox()
        Me.chkautofatt = New System.Windows.Forms.CheckBox()
        Me.txtposizione = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkattriccamp = New System.Windows.Forms.CheckBox()
        Me.chksoloscarico = New System.Windows.Forms.CheckBox()
        Me.chksolocarico = New System.Windows.Forms.CheckBox()
        Me.cmbtipodoc = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkimballi = New System.Windows.Forms.CheckBox()
        Me.chkpag = New System.Windows.Forms.CheckBox()
        Me.chkattpag = New System.Windows.Forms.CheckBox()
        Me.chkft = New System.Windows.Forms.CheckBox()
        Me.chkattft = New System.Windows.Forms.CheckBox()
        Me.chksian = New System.Windows.Forms.CheckBox()
        Me.txtndc = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chktrac = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbregistro = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbrec = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmblistamagazzini = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.txtlotto = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.btnfiltra = New System.Windows.Forms.Button()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.NascondiColonnaNOpzToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.nopStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.clnop = New System.Windows.Forms.ToolStripMenuItem()
        Me.clcausale = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipoDicumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MagzzinoDestinazioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommittenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TipologiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecipienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GiacenzaPrimaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GiacenzaDopoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.prezzoStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnitàDiMisuraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PosizioneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TargaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TotaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaldoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PagamentoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaricaOperazioneGeneraleSuRecipienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriDocumentiAllegatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.annullaDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PagamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaldaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DaSaldareToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaModelloM04ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutofattureRicevuteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SegnaComeAutofatturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SegnaComeRicevuteDiPagamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.segnacomeemettefattura = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnnullaComeAutofatturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnullaComeRicevutaDiPagamentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnullaComeEmetteFatturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrezzoIvatoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TuttiToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloDoveMancaToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrezzoNettoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TuttiToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloDoveMancaToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrezzoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsprezzotutti = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsprezzodovemanca = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataOperazioneToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NumeroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnnataToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnullaTipoDocumentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaAutofattureRicevuteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.RimuoviStatoEsportazioneSianToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.assegnacomesportatosian = New System.Windows.Forms.ToolStripMenuItem()
        Me.StampaEtichetteBarcodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelezioneLeRigheSelezionateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselezionaLeRigheSelezionateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselezionaTuttoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.StampaRigheSelezionateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaExcleSelezionateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnnoDesercizioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnnoDiEsercizioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndiciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.RimuoviMovimentiDalAlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.GeneraComposizioneOlioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaInXmlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaDaXmlToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComeCopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ComeNuovioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CaricaComposizioneDelLottoConfezionatoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.AssegnaRiferimentoPagamentoProduttoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelezionaRigheSenzaPrezzoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ScaricoProdottoPerProduttoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScaricoTotaleDelProdottoPerProduttoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.tlssalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripSplitButton()
        Me.PdfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tlautoft = New System.Windows.Forms.ToolStripSplitButton()
        Me.AutofattureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RicevutaDiPagamentoCumulativaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FatturaAcquistoCumulativaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FattureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NumerazioneOperazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripSplitButton()
        Me.InviaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CercaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.tlsmolctz = New System.Windows.Forms.ToolStripButton()
        Me.tlsmolituractz = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlstipidocumenti = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.chkcumulativa = New System.Windows.Forms.CheckBox()
        Me.txtdatadoc = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.chksolosenzafondi = New System.Windows.Forms.CheckBox()
        Me.chkabilitacolorestato = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtlottorec = New System.Windows.Forms.TextBox()
        Me.txtsottoimb = New System.Windows.Forms.TextBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.txtfondo = New System.Windows.Forms.TextBox()
        Me.btncercafondo = New System.Windows.Forms.Button()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btnannullafondo = New System.Windows.Forms.Button()
        Me.txtprodottofop = New System.Windows.Forms.TextBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.chkvisprodlotti = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.txtnomcl = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbcausali = New System.Windows.Forms.TextBox()
        Me.txtannata = New System.Windows.Forms.TextBox()
        Me.txtimb = New System.Windows.Forms.TextBox()
        Me.cmbprodotti = New System.Windows.Forms.TextBox()
        Me.cmbsoggetti = New System.Windows.Forms.TextBox()
        Me.cmblotticonf = New System.Windows.Forms.TextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btnazzeraimb = New System.Windows.Forms.Button()
        Me.btncercaimb = New System.Windows.Forms.Button()
        Me.btncerca_lotticonf = New System.Windows.Forms.Button()
        Me.btnannullannata = New System.Windows.Forms.Button()
        Me.btncercasoggetto = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btncercaprodotto = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btncercacausali = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkattivaricercaperpagmaneto = New System.Windows.Forms.CheckBox()
        Me.txtannopag = New System.Windows.Forms.TextBox()
        Me.txtidpag = New System.Windows.Forms.TextBox()
        Me.txtscadpag = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.chksolodenanag = New System.Windows.Forms.CheckBox()
        Me.chksolodesccaus = New System.Windows.Forms.CheckBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtamol = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtdamol = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtandc = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.chksolodaespsian = New System.Windows.Forms.CheckBox()
        Me.chksoloespsian = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.chkfondipendenti = New System.Windows.Forms.CheckBox()
        Me.chkorcar = New System.Windows.Forms.CheckBox()
        Me.chksoloricevutedaemettere = New System.Windows.Forms.CheckBox()
        Me.chksoloautofatturedaemettere = New System.Windows.Forms.CheckBox()
        Me.chksoggemettericv = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtnopA = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chkordbil = New System.Windows.Forms.CheckBox()
        Me.chkordcaus = New System.Windows.Forms.CheckBox()
        Me.chkordgiorno = New System.Windows.Forms.CheckBox()
        Me.chkordanno = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtopscbilA = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtopnomeclatoreA = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtbilico = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtopscbil = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtopnomeclatore = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.chksoloacqita = New System.Windows.Forms.CheckBox()
        Me.chksolorestct = New System.Windows.Forms.CheckBox()
        Me.chksolosansapressoterzi = New System.Windows.Forms.CheckBox()
        Me.chkoldepcttz = New System.Windows.Forms.CheckBox()
        Me.chksansacontodep = New System.Windows.Forms.CheckBox()
        Me.chkmolcdep = New System.Windows.Forms.CheckBox()
        Me.chksolomoliturecterzi = New System.Windows.Forms.CheckBox()
        Me.chksolooliveCT = New System.Windows.Forms.CheckBox()
        Me.chcksoloespandimentosansa = New System.Windows.Forms.CheckBox()
        Me.chksololive = New System.Windows.Forms.CheckBox()
        Me.txttrasp = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.chksoloacquaveg = New System.Windows.Forms.CheckBox()
        Me.chcksolonocciolino = New System.Windows.Forms.CheckBox()
        Me.chksoloperditeolio = New System.Windows.Forms.CheckBox()
        Me.chksolosuperidisansa = New System.Windows.Forms.CheckBox()
        Me.chksolomoliture = New System.Windows.Forms.CheckBox()
        Me.chksoloscarichisansa = New System.Windows.Forms.CheckBox()
        Me.chksolovendite = New System.Windows.Forms.CheckBox()
        Me.chksolodeclass = New System.Windows.Forms.CheckBox()
        Me.chksolosansa = New System.Windows.Forms.CheckBox()
        Me.chksoloolive = New System.Windows.Forms.CheckBox()
        Me.chksolocambicateg = New System.Windows.Forms.CheckBox()
        Me.chksolotravasi = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.dtgriorspsian = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnorspec = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cmborsian = New System.Windows.Forms.ComboBox()
        Me.cmbcategoria = New System.Windows.Forms.ComboBox()
        Me.chkinconv = New System.Windows.Forms.CheckBox()
        Me.chkef = New System.Windows.Forms.CheckBox()
        Me.chkct = New System.Windows.Forms.CheckBox()
        Me.chkbio = New System.Windows.Forms.CheckBox()
        Me.chkprimasprem = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.espsi = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.nopz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.soggetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipodoc = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.magdest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ndoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtdoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lotto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cultivar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Carico = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Scarico = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.pz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ltcf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anno = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.nomc = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.um = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annoes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.note = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkanag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idopprec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.posn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Colli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.targa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fktipodoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtestata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rigotestata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkfdpend = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkrgfdpend = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fknomcl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtracciamol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sian = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dsauot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.autft = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ricv = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ivato = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.toteuro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.totparz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.trasp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtgrid = New qualera.custom_grid()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewLinkColumn1 = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewLinkColumn2 = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewLinkColumn3 = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.DataGridViewLinkColumn4 = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewCheckBoxColumn5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pagato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dspag = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.idpag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annopag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.compprima = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.compdopo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.dtgriorspsian, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtnop
        '
        Me.txtnop.Location = New System.Drawing.Point(36, 21)
        Me.txtnop.Name = "txtnop"
        Me.txtnop.Size = New System.Drawing.Size(55, 20)
        Me.txtnop.TabIndex = 212
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(33, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 211
        Me.Label5.Text = "N.Op.Gen."
        '
        'chkprod
        '
        Me.chkprod.AutoSize = True
        Me.chkprod.Location = New System.Drawing.Point(175, 133)
        Me.chkprod.Name = "chkprod"
        Me.chkprod.Size = New System.Drawing.Size(91, 17)
        Me.chkprod.TabIndex = 210
        Me.chkprod.Text = "Vis. Produttori"
        Me.chkprod.UseVisualStyleBackColor = True
        '
        'chkmolite
        '
        Me.chkmolite.AutoSize = True
        Me.chkmolite.Enabled = False
        Me.chkmolite.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkmolite.Location = New System.Drawing.Point(40, 379)
        Me.chkmolite.Margin = New System.Windows.Forms.Padding(2)
        Me.chkmolite.Name = "chkmolite"
        Me.chkmolite.Size = New System.Drawing.Size(71, 17)
        Me.chkmolite.TabIndex = 209
        Me.chkmolite.Text = "Da Molire"
        Me.chkmolite.UseVisualStyleBackColor = True
        '
        'chkattivamolito
        '
        Me.chkattivamolito.AutoSize = True
        Me.chkattivamolito.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkattivamolito.Location = New System.Drawing.Point(20, 358)
        Me.chkattivamolito.Margin = New System.Windows.Forms.Padding(2)
        Me.chkattivamolito.Name = "chkattivamolito"
        Me.chkattivamolito.Size = New System.Drawing.Size(184, 17)
        Me.chkattivamolito.TabIndex = 208
        Me.chkattivamolito.Text = "Ric. Olive per stato molitura"
        Me.chkattivamolito.UseVisualStyleBackColor = True
        '
        'chkfatt
        '
        Me.chkfatt.AutoSize = True
        Me.chkfatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkfatt.Location = New System.Drawing.Point(16, 287)
        Me.chkfatt.Margin = New System.Windows.Forms.Padding(2)
        Me.chkfatt.Name = "chkfatt"
        Me.chkfatt.Size = New System.Drawing.Size(238, 17)
        Me.chkfatt.TabIndex = 207
        Me.chkfatt.Text = "Solo movimenti soggetti che emettono fattura"
        Me.chkfatt.UseVisualStyleBackColor = True
        '
        'chkautofatt
        '
        Me.chkautofatt.AutoSize = True
        Me.chkautofatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkautofatt.Location = New System.Drawing.Point(16, 266)
        Me.chkautofatt.Margin = New System.Windows.Forms.Padding(2)
        Me.chkautofatt.Name = "chkautofatt"
        Me.chkautofatt.Size = New System.Drawing.Size(206, 17)
        Me.chkautofatt.TabIndex = 206
        Me.chkautofatt.Text = "Solo movimenti soggetti ad autofattura"
        Me.chkautofatt.UseVisualStyleBackColor = True
        '
        'txtposizione
        '
        Me.txtposizione.Location = New System.Drawing.Point(14, 85)
        Me.txtposizione.Margin = New System.Windows.Forms.Padding(2)
        Me.txtposizione.Name = "txtposizione"
        Me.txtposizione.Size = New System.Drawing.Size(55, 20)
        Me.txtposizione.TabIndex = 195
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(14, 70)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(52, 13)
        Me.Label16.TabIndex = 194
        Me.Label16.Text = "Posizione"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkattriccamp
        '
        Me.chkattriccamp.AutoSize = True
        Me.chkattriccamp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkattriccamp.Location = New System.Drawing.Point(185, 438)
        Me.chkattriccamp.Margin = New System.Windows.Forms.Padding(2)
        Me.chkattriccamp.Name = "chkattriccamp"
        Me.chkattriccamp.Size = New System.Drawing.Size(90, 17)
        Me.chkattriccamp.TabIndex = 193
        Me.chkattriccamp.Text = "Attiva Annate"
        Me.chkattriccamp.UseVisualStyleBackColor = True
        '
        'chksoloscarico
        '
        Me.chksoloscarico.AutoSize = True
        Me.chksoloscarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksoloscarico.Location = New System.Drawing.Point(90, 502)
        Me.chksoloscarico.Margin = New System.Windows.Forms.Padding(2)
        Me.chksoloscarico.Name = "chksoloscarico"
        Me.chksoloscarico.Size = New System.Drawing.Size(84, 17)
        Me.chksoloscarico.TabIndex = 192
        Me.chksoloscarico.Text = "Solo scarico"
        Me.chksoloscarico.UseVisualStyleBackColor = True
        '
        'chksolocarico
        '
        Me.chksolocarico.AutoSize = True
        Me.chksolocarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolocarico.Location = New System.Drawing.Point(11, 502)
        Me.chksolocarico.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolocarico.Name = "chksolocarico"
        Me.chksolocarico.Size = New System.Drawing.Size(79, 17)
        Me.chksolocarico.TabIndex = 191
        Me.chksolocarico.Text = "Solo carico"
        Me.chksolocarico.UseVisualStyleBackColor = True
        '
        'cmbtipodoc
        '
        Me.cmbtipodoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipodoc.FormattingEnabled = True
        Me.cmbtipodoc.Location = New System.Drawing.Point(74, 84)
        Me.cmbtipodoc.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbtipodoc.Name = "cmbtipodoc"
        Me.cmbtipodoc.Size = New System.Drawing.Size(124, 21)
        Me.cmbtipodoc.TabIndex = 169
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(71, 67)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(49, 13)
        Me.Label14.TabIndex = 168
        Me.Label14.Text = "Tipo doc"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 392)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 13)
        Me.Label12.TabIndex = 166
        Me.Label12.Text = "Imballi"
        '
        'chkimballi
        '
        Me.chkimballi.AutoSize = True
        Me.chkimballi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkimballi.ForeColor = System.Drawing.Color.Maroon
        Me.chkimballi.Location = New System.Drawing.Point(56, 391)
        Me.chkimballi.Margin = New System.Windows.Forms.Padding(2)
        Me.chkimballi.Name = "chkimballi"
        Me.chkimballi.Size = New System.Drawing.Size(79, 17)
        Me.chkimballi.TabIndex = 163
        Me.chkimballi.Text = "Solo Imballi"
        Me.chkimballi.UseVisualStyleBackColor = True
        '
        'chkpag
        '
        Me.chkpag.AutoSize = True
        Me.chkpag.Enabled = False
        Me.chkpag.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpag.Location = New System.Drawing.Point(167, 545)
        Me.chkpag.Margin = New System.Windows.Forms.Padding(2)
        Me.chkpag.Name = "chkpag"
        Me.chkpag.Size = New System.Drawing.Size(88, 17)
        Me.chkpag.TabIndex = 162
        Me.chkpag.Text = "Stato Pagato"
        Me.chkpag.UseVisualStyleBackColor = True
        '
        'chkattpag
        '
        Me.chkattpag.AutoSize = True
        Me.chkattpag.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkattpag.Location = New System.Drawing.Point(156, 523)
        Me.chkattpag.Margin = New System.Windows.Forms.Padding(2)
        Me.chkattpag.Name = "chkattpag"
        Me.chkattpag.Size = New System.Drawing.Size(143, 17)
        Me.chkattpag.TabIndex = 161
        Me.chkattpag.Text = "Ric. per Mov.Pagato"
        Me.chkattpag.UseVisualStyleBackColor = True
        '
        'chkft
        '
        Me.chkft.AutoSize = True
        Me.chkft.Enabled = False
        Me.chkft.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkft.Location = New System.Drawing.Point(24, 545)
        Me.chkft.Margin = New System.Windows.Forms.Padding(2)
        Me.chkft.Name = "chkft"
        Me.chkft.Size = New System.Drawing.Size(84, 17)
        Me.chkft.TabIndex = 160
        Me.chkft.Text = "Stato Evaso"
        Me.chkft.UseVisualStyleBackColor = True
        '
        'chkattft
        '
        Me.chkattft.AutoSize = True
        Me.chkattft.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkattft.Location = New System.Drawing.Point(11, 523)
        Me.chkattft.Margin = New System.Windows.Forms.Padding(2)
        Me.chkattft.Name = "chkattft"
        Me.chkattft.Size = New System.Drawing.Size(134, 17)
        Me.chkattft.TabIndex = 159
        Me.chkattft.Text = "Ric. per Mov.Evasi"
        Me.chkattft.UseVisualStyleBackColor = True
        '
        'chksian
        '
        Me.chksian.AutoSize = True
        Me.chksian.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksian.Location = New System.Drawing.Point(16, 234)
        Me.chksian.Margin = New System.Windows.Forms.Padding(2)
        Me.chksian.Name = "chksian"
        Me.chksian.Size = New System.Drawing.Size(122, 17)
        Me.chksian.TabIndex = 158
        Me.chksian.Text = "Solo operazioni Sian"
        Me.chksian.UseVisualStyleBackColor = True
        '
        'txtndc
        '
        Me.txtndc.Location = New System.Drawing.Point(35, 106)
        Me.txtndc.Margin = New System.Windows.Forms.Padding(2)
        Me.txtndc.Name = "txtndc"
        Me.txtndc.Size = New System.Drawing.Size(57, 20)
        Me.txtndc.TabIndex = 156
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(32, 88)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(42, 13)
        Me.Label11.TabIndex = 155
        Me.Label11.Text = "N. doc."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chktrac
        '
        Me.chktrac.AutoSize = True
        Me.chktrac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktrac.Location = New System.Drawing.Point(174, 502)
        Me.chktrac.Margin = New System.Windows.Forms.Padding(2)
        Me.chktrac.Name = "chktrac"
        Me.chktrac.Size = New System.Drawing.Size(73, 17)
        Me.chktrac.TabIndex = 148
        Me.chktrac.Text = "Vis. Saldo"
        Me.chktrac.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 459)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 13)
        Me.Label9.TabIndex = 105
        Me.Label9.Text = "Causali"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 151)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 13)
        Me.Label8.TabIndex = 100
        Me.Label8.Text = "Lotti confezionamento"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbregistro
        '
        Me.cmbregistro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbregistro.FormattingEnabled = True
        Me.cmbregistro.Location = New System.Drawing.Point(251, 296)
        Me.cmbregistro.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbregistro.Name = "cmbregistro"
        Me.cmbregistro.Size = New System.Drawing.Size(101, 21)
        Me.cmbregistro.TabIndex = 99
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(248, 279)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 98
        Me.Label7.Text = "Registro"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbrec
        '
        Me.cmbrec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrec.FormattingEnabled = True
        Me.cmbrec.Location = New System.Drawing.Point(17, 127)
        Me.cmbrec.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbrec.Name = "cmbrec"
        Me.cmbrec.Size = New System.Drawing.Size(153, 21)
        Me.cmbrec.TabIndex = 97
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 112)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(54, 13)
        Me.Label13.TabIndex = 96
        Me.Label13.Text = "Recipienti"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmblistamagazzini
        '
        Me.cmblistamagazzini.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblistamagazzini.FormattingEnabled = True
        Me.cmblistamagazzini.Location = New System.Drawing.Point(203, 84)
        Me.cmblistamagazzini.Margin = New System.Windows.Forms.Padding(2)
        Me.cmblistamagazzini.Name = "cmblistamagazzini"
        Me.cmblistamagazzini.Size = New System.Drawing.Size(156, 21)
        Me.cmblistamagazzini.TabIndex = 54
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(199, 69)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 53
        Me.Label6.Text = "Magazzino"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 278)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Prodotto"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 197)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Soggetti"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(159, 8)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "al"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(71, 8)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Dal"
        '
        'txtal
        '
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtal.Location = New System.Drawing.Point(161, 23)
        Me.txtal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(84, 20)
        Me.txtal.TabIndex = 1
        Me.txtal.Value = New Date(2019, 8, 16, 0, 0, 0, 0)
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdal.Location = New System.Drawing.Point(74, 23)
        Me.txtdal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(84, 20)
        Me.txtdal.TabIndex = 0
        Me.txtdal.Value = New Date(2019, 8, 16, 0, 0, 0, 0)
        '
        'txtlotto
        '
        Me.txtlotto.BackColor = System.Drawing.Color.White
        Me.txtlotto.Location = New System.Drawing.Point(303, 279)
        Me.txtlotto.Margin = New System.Windows.Forms.Padding(2)
        Me.txtlotto.Name = "txtlotto"
        Me.txtlotto.Size = New System.Drawing.Size(41, 20)
        Me.txtlotto.TabIndex = 22
        Me.txtlotto.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 688)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(938, 54)
        Me.Panel2.TabIndex = 23
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 0)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(737, 54)
        Me.ProgressBar1.TabIndex = 30
        Me.ProgressBar1.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(737, 54)
        Me.Label10.TabIndex = 0
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.CheckBox3)
        Me.Panel1.Controls.Add(Me.btnfiltra)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(737, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(201, 54)
        Me.Panel1.TabIndex = 148
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CheckBox3.Location = New System.Drawing.Point(9, 23)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(103, 17)
        Me.CheckBox3.TabIndex = 208
        Me.CheckBox3.Text = "Continua Ric."
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'btnfiltra
        '
        Me.btnfiltra.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnfiltra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnfiltra.Image = My.Resources.Resources.cerca
        Me.btnfiltra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfiltra.Location = New System.Drawing.Point(118, 0)
        Me.btnfiltra.Margin = New System.Windows.Forms.Padding(2)
        Me.btnfiltra.Name = "btnfiltra"
        Me.btnfiltra.Size = New System.Drawing.Size(83, 54)
        Me.btnfiltra.TabIndex = 147
        Me.btnfiltra.Text = "Filtra"
        Me.btnfiltra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnfiltra.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NascondiColonnaNOpzToolStripMenuItem, Me.ScaricaOperazioneGeneraleSuRecipienteToolStripMenuItem, Me.ApriDocumentiAllegatiToolStripMenuItem, Me.annullaDocumentoToolStripMenuItem, Me.PagamentoToolStripMenuItem, Me.StampaModelloM04ToolStripMenuItem, Me.AutofattureRicevuteToolStripMenuItem, Me.StampaAutofattureRicevuteToolStripMenuItem, Me.ToolStripSeparator8, Me.RimuoviStatoEsportazioneSianToolStripMenuItem, Me.assegnacomesportatosian, Me.StampaEtichetteBarcodeToolStripMenuItem, Me.ToolStripSeparator9, Me.SelezioneLeRigheSelezionateToolStripMenuItem, Me.DeselezionaLeRigheSelezionateToolStripMenuItem, Me.DeselezionaTuttoToolStripMenuItem, Me.ToolStripSeparator10, Me.StampaRigheSelezionateToolStripMenuItem, Me.EsportaExcleSelezionateToolStripMenuItem, Me.ToolStripSeparator11, Me.AnnoDesercizioToolStripMenuItem, Me.ToolStripSeparator12, Me.RimuoviMovimentiDalAlToolStripMenuItem, Me.ToolStripSeparator13, Me.GeneraComposizioneOlioToolStripMenuItem, Me.EsportaInXmlToolStripMenuItem, Me.ImportaDaXmlToolStripMenuItem, Me.CaricaComposizioneDelLottoConfezionatoToolStripMenuItem, Me.ToolStripSeparator14, Me.AssegnaRiferimentoPagamentoProduttoreToolStripMenuItem, Me.SelezionaRigheSenzaPrezzoToolStripMenuItem, Me.ToolStripSeparator16, Me.ScaricoProdottoPerProduttoreToolStripMenuItem, Me.ScaricoTotaleDelProdottoPerProduttoreToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(305, 624)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
