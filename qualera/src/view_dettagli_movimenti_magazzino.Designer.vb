Partial Class view_dettagli_movimenti_magazzino
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle96 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle99 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle101 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle104 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle107 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle110 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle111 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle112 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle113 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle114 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle115 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle116 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle117 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle118 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle119 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_dettagli_movimenti_magazzino))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btncerca = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnultimaop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.chksucampo = New System.Windows.Forms.CheckBox()
        Me.txtvarietacarico = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtlottocar = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GeneraLottoESalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaNuovoLottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlscrealotto = New System.Windows.Forms.ToolStripMenuItem()
        Me.ultimolottoinserito = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.CercaLottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.annullalotto = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlseliminalotto = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtlottoscar = New System.Windows.Forms.TextBox()
        Me.txtreccarico = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tlsgeneralottorec = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssegnaLottoManualeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtrecscarico = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tlsassegnalottomanuale = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbartcarico = New System.Windows.Forms.TextBox()
        Me.txtqtacarico = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtannatacarico = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtmagdest = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcomm = New System.Windows.Forms.TextBox()
        Me.cmbmagazzino = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtdatadocumento = New System.Windows.Forms.MaskedTextBox()
        Me.txtcercaanagrafica = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.txtnum = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.cmbnomeclatore = New System.Windows.Forms.TextBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.txtdtop = New System.Windows.Forms.MaskedTextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtprezzo = New System.Windows.Forms.TextBox()
        Me.chkivt = New System.Windows.Forms.CheckBox()
        Me.chkpg = New System.Windows.Forms.CheckBox()
        Me.chkft = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dtgrid1 = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.art = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipologia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annata = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.capacita = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.disp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtuop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.giac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.um = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.blocca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.posizione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CaricaMovimentiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.dtgridmovimenti = New qualera.custom_grid()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.espsi = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.nopz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.soggetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipodoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.magdest = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ndoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dtdoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lotto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.comm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cultivar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Carico = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Scarico = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ltcf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nomc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annoes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.note = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkanag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.chkgiac = New System.Windows.Forms.CheckBox()
        Me.chkvismovimenti = New System.Windows.Forms.CheckBox()
        Me.txtcerca = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.chkincv = New System.Windows.Forms.CheckBox()
        Me.chkct = New System.Windows.Forms.CheckBox()
        Me.chklavorazione = New System.Windows.Forms.CheckBox()
        Me.cmbcultivar = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.chkbio = New System.Windows.Forms.CheckBox()
        Me.chkef = New System.Windows.Forms.CheckBox()
        Me.chkprimasprem = New System.Windows.Forms.CheckBox()
        Me.dtgriorspsian = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnorspec = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cmborsian = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cmbcatsian = New System.Windows.Forms.ComboBox()
        Me.btnfiltra = New System.Windows.Forms.Button()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.txtdisp = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.txtnote = New System.Windows.Forms.TextBox()
        Me.txttipodoc = New System.Windows.Forms.TextBox()
        Me.txtdsfd = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.txtgiac = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtorario = New System.Windows.Forms.MaskedTextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btncercanom = New System.Windows.Forms.Button()
        Me.btnaggnomeclatore = New System.Windows.Forms.Button()
        Me.btncercatipodoc = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtnopcaus = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.chkfattura = New System.Windows.Forms.CheckBox()
        Me.chkricvpag = New System.Windows.Forms.CheckBox()
        Me.CHKAUTFT = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.btnlistaanag = New System.Windows.Forms.Button()
        Me.btnagganag = New System.Windows.Forms.Button()
        Me.btnuidanag = New System.Windows.Forms.Button()
        Me.btncercafd = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.btnannullacomm = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtcoduscita = New System.Windows.Forms.TextBox()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.btnaggmagdest = New System.Windows.Forms.Button()
        Me.btnaggmag = New System.Windows.Forms.Button()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtcolliscarico = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btncercarecscar = New System.Windows.Forms.Button()
        Me.btnaggrecscar = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.btncercalottoscar = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel10 = New System.Windows.Forms.LinkLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.cmbartscarico = New System.Windows.Forms.TextBox()
        Me.txtannatascarico = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtvarietascarico = New System.Windows.Forms.TextBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.btnaggprodscar = New System.Windows.Forms.Button()
        Me.btncercaartscarico = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.btnannullannata = New System.Windows.Forms.Button()
        Me.btnannatt = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtvariantescarico = New System.Windows.Forms.TextBox()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.btnvariantescarico = New System.Windows.Forms.Button()
        Me.btnannullavariantescarico = New System.Windows.Forms.Button()
        Me.txtqtascarico = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.picscarico = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.txtimballoscar = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip4 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tlsinfoimballoscarico = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.btncercaartcarico = New System.Windows.Forms.Button()
        Me.btnlistaartcarico = New System.Windows.Forms.Button()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.btnannacaricocar = New System.Windows.Forms.Button()
        Me.btnannullanncar = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtvariantecarico = New System.Windows.Forms.TextBox()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.btnvariantecarico = New System.Windows.Forms.Button()
        Me.btnallullavariantecarico = New System.Windows.Forms.Button()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.piccarico = New System.Windows.Forms.PictureBox()
        Me.txtgiaccarico = New System.Windows.Forms.TextBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.btncrcreccar = New System.Windows.Forms.Button()
        Me.brnaggreccarico = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.txtimbcar = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tlsinfoimballocarico = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtcollicarico = New System.Windows.Forms.TextBox()
        Me.chkaggimb = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtdatacert = New System.Windows.Forms.MaskedTextBox()
        Me.txtnumcert = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtcoldal = New System.Windows.Forms.TextBox()
        Me.txtcolal = New System.Windows.Forms.TextBox()
        Me.LinkLabel11 = New System.Windows.Forms.LinkLabel()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtcapconf = New System.Windows.Forms.TextBox()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.cmbumscarico = New System.Windows.Forms.TextBox()
        Me.cmbumcarico = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip5.SuspendLayout()
        Me.ContextMenuStrip6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.dtgrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.dtgridmovimenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.dtgriorspsian, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel23.SuspendLayout()
        CType(Me.picscarico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.ContextMenuStrip4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel17.SuspendLayout()
        CType(Me.piccarico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.ToolStripSeparator1, Me.btnelimina, Me.ToolStripSeparator2, Me.btncerca, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.ToolStripSeparator4, Me.btnultimaop, Me.ToolStripSeparator5, Me.ToolStripButton2, Me.ToolStripSeparator6, Me.ToolStripButton3, Me.ToolStripSeparator7, Me.ToolStripButton5, Me.ToolStripSeparator9, Me.ToolStripButton4, Me.ToolStripSeparator10, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1353, 70)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuovo
        '
        Me.btnnuovo.Image = My.Resources.Resources.nuovo
        Me.btnnuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnuovo.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnnuovo.Name = "btnnuovo"
        Me.btnnuovo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnnuovo.Size = New System.Drawing.Size(62, 67)
        Me.btnnuovo.Text = "Nuovo"
        Me.btnnuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 70)
        '
        'btnelimina
        '
        Me.btnelimina.Image = My.Resources.Resources.elimina
        Me.btnelimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnelimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnelimina.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnelimina.Name = "btnelimina"
        Me.btnelimina.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnelimina.Size = New System.Drawing.Size(62, 67)
        Me.btnelimina.Text = "Elimina"
        Me.btnelimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 70)
        '
        'btncerca
        '
        Me.btncerca.Image = My.Resources.Resources.cerca
        Me.btncerca.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btncerca.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btncerca.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btncerca.Name = "btncerca"
        Me.btncerca.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btncerca.Size = New System.Drawing.Size(62, 67)
        Me.btncerca.Text = "Cerca"
        Me.btncerca.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 70)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.cop
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton1.Text = "Duplica"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 70)
        '
        'btnultimaop
        '
        Me.btnultimaop.Image = My.Resources.Resources.calend
        Me.btnultimaop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnultimaop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnultimaop.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnultimaop.Name = "btnultimaop"
        Me.btnultimaop.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnultimaop.Size = New System.Drawing.Size(76, 67)
        Me.btnultimaop.Text = "Ultima op."
        Me.btnultimaop.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 70)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.danea
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton2.Text = "Danea"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 70)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.print
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(57, 67)
        Me.ToolStripButton3.Text = "Etichetta"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 70)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.magazzino1
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(63, 67)
        Me.ToolStripButton5.Text = "Recipienti"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 70)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.codlotti
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton4.Text = "Lotti"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 70)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.pallet
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton6.Text = "Imballi"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'chksucampo
        '
        Me.chksucampo.AutoSize = True
        Me.chksucampo.Location = New System.Drawing.Point(682, 49)
        Me.chksucampo.Margin = New System.Windows.Forms.Padding(2, 8, 2, 2)
        Me.chksucampo.Name = "chksucampo"
        Me.chksucampo.Size = New System.Drawing.Size(104, 17)
        Me.chksucampo.TabIndex = 187
        Me.chksucampo.Text = "Associa fornitore"
        Me.chksucampo.UseVisualStyleBackColor = True
        '
        'txtvarietacarico
        '
        Me.txtvarietacarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtvarietacarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtvarietacarico.Enabled = False
        Me.txtvarietacarico.Location = New System.Drawing.Point(284, 29)
        Me.txtvarietacarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtvarietacarico.Name = "txtvarietacarico"
        Me.txtvarietacarico.ReadOnly = True
        Me.txtvarietacarico.Size = New System.Drawing.Size(111, 20)
        Me.txtvarietacarico.TabIndex = 17
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(284, 5)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 13)
        Me.Label19.TabIndex = 177
        Me.Label19.Text = "Tipologia"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtlottocar
        '
        Me.txtlottocar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtlottocar.ContextMenuStrip = Me.ContextMenuStrip2
        Me.txtlottocar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtlottocar.Location = New System.Drawing.Point(354, 47)
        Me.txtlottocar.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtlottocar.Name = "txtlottocar"
        Me.txtlottocar.ReadOnly = True
        Me.txtlottocar.Size = New System.Drawing.Size(324, 20)
        Me.txtlottocar.TabIndex = 15
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneraLottoESalToolStripMenuItem, Me.SalvaNuovoLottoToolStripMenuItem, Me.tlscrealotto, Me.ultimolottoinserito, Me.ToolStripSeparator8, Me.CercaLottoToolStripMenuItem, Me.annullalotto, Me.tlseliminalotto})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(216, 164)
        Me.ContextMenuStrip2.Text = "va"
        '
        'GeneraLottoESalToolStripMenuItem
        '
        Me.GeneraLottoESalToolStripMenuItem.Name = "GeneraLottoESalToolStripMenuItem"
        Me.GeneraLottoESalToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.GeneraLottoESalToolStripMenuItem.Text = "Genera lotto e salva"
        '
        'SalvaNuovoLottoToolStripMenuItem
        '
        Me.SalvaNuovoLottoToolStripMenuItem.Name = "SalvaNuovoLottoToolStripMenuItem"
        Me.SalvaNuovoLottoToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.SalvaNuovoLottoToolStripMenuItem.Text = "Assegna nuovo lotto"
        '
        'tlscrealotto
        '
        Me.tlscrealotto.Name = "tlscrealotto"
        Me.tlscrealotto.Size = New System.Drawing.Size(215, 22)
        Me.tlscrealotto.Text = "Crea lotto"
        '
        'ultimolottoinserito
        '
        Me.ultimolottoinserito.Name = "ultimolottoinserito"
        Me.ultimolottoinserito.Size = New System.Drawing.Size(215, 22)
        Me.ultimolottoinserito.Text = "Carica ultimo lotto inserito"
        Me.ultimolottoinserito.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(212, 6)
        '
        'CercaLottoToolStripMenuItem
        '
        Me.CercaLottoToolStripMenuItem.Name = "CercaLottoToolStripMenuItem"
        Me.CercaLottoToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.CercaLottoToolStripMenuItem.Text = "Cerca lotto"
        '
        'annullalotto
        '
        Me.annullalotto.Name = "annullalotto"
        Me.annullalotto.Size = New System.Drawing.Size(215, 22)
        Me.annullalotto.Text = "Annulla lotto"
        '
        'tlseliminalotto
        '
        Me.tlseliminalotto.Name = "tlseliminalotto"
        Me.tlseliminalotto.Size = New System.Drawing.Size(215, 22)
        Me.tlseliminalotto.Text = "Elimina lotto"
        '
        'txtlottoscar
        '
        Me.txtlottoscar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtlottoscar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtlottoscar.Location = New System.Drawing.Point(227, 43)
        Me.txtlottoscar.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtlottoscar.Name = "txtlottoscar"
        Me.txtlottoscar.ReadOnly = True
        Me.txtlottoscar.Size = New System.Drawing.Size(131, 20)
        Me.txtlottoscar.TabIndex = 9
        '
        'txtreccarico
        '
        Me.txtreccarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtreccarico.ContextMenuStrip = Me.ContextMenuStrip5
        Me.txtreccarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtreccarico.Location = New System.Drawing.Point(2, 47)
        Me.txtreccarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtreccarico.Name = "txtreccarico"
        Me.txtreccarico.ReadOnly = True
        Me.txtreccarico.Size = New System.Drawing.Size(111, 20)
        Me.txtreccarico.TabIndex = 14
        '
        'ContextMenuStrip5
        '
        Me.ContextMenuStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsgeneralottorec, Me.AssegnaLottoManualeToolStripMenuItem})
        Me.ContextMenuStrip5.Name = "ContextMenuStrip5"
        Me.ContextMenuStrip5.Size = New System.Drawing.Size(196, 48)
        '
        'tlsgeneralottorec
        '
        Me.tlsgeneralottorec.Name = "tlsgeneralottorec"
        Me.tlsgeneralottorec.Size = New System.Drawing.Size(195, 22)
        Me.tlsgeneralottorec.Text = "Genera lotto"
        '
        'AssegnaLottoManualeToolStripMenuItem
        '
        Me.AssegnaLottoManualeToolStripMenuItem.Name = "AssegnaLottoManualeToolStripMenuItem"
        Me.AssegnaLottoManualeToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.AssegnaLottoManualeToolStripMenuItem.Text = "Assegna lotto manuale"
        '
        'txtrecscarico
        '
        Me.txtrecscarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtrecscarico.ContextMenuStrip = Me.ContextMenuStrip6
        Me.txtrecscarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtrecscarico.Location = New System.Drawing.Point(2, 43)
        Me.txtrecscarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtrecscarico.Name = "txtrecscarico"
        Me.txtrecscarico.ReadOnly = True
        Me.txtrecscarico.Size = New System.Drawing.Size(92, 20)
        Me.txtrecscarico.TabIndex = 8
        '
        'ContextMenuStrip6
        '
        Me.ContextMenuStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsassegnalottomanuale})
        Me.ContextMenuStrip6.Name = "ContextMenuStrip6"
        Me.ContextMenuStrip6.Size = New System.Drawing.Size(224, 26)
        '
        'tlsassegnalottomanuale
        '
        Me.tlsassegnalottomanuale.Name = "tlsassegnalottomanuale"
        Me.tlsassegnalottomanuale.Size = New System.Drawing.Size(223, 22)
        Me.tlsassegnalottomanuale.Text = "Assegna lotto manualmente"
        '
        'cmbartcarico
        '
        Me.cmbartcarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbartcarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbartcarico.Location = New System.Drawing.Point(2, 29)
        Me.cmbartcarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.cmbartcarico.Multiline = True
        Me.cmbartcarico.Name = "cmbartcarico"
        Me.cmbartcarico.ReadOnly = True
        Me.cmbartcarico.Size = New System.Drawing.Size(216, 53)
        Me.cmbartcarico.TabIndex = 16
        '
        'txtqtacarico
        '
        Me.txtqtacarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtqtacarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtqtacarico.Location = New System.Drawing.Point(730, 29)
        Me.txtqtacarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtqtacarico.Name = "txtqtacarico"
        Me.txtqtacarico.Size = New System.Drawing.Size(45, 21)
        Me.txtqtacarico.TabIndex = 19
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(730, 5)
        Me.Label27.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(24, 13)
        Me.Label27.TabIndex = 161
        Me.Label27.Text = "Qtà"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(227, 25)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(58, 12)
        Me.Label25.TabIndex = 155
        Me.Label25.Text = "Lotto.conf."
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(354, 25)
        Me.Label24.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(243, 13)
        Me.Label24.TabIndex = 151
        Me.Label24.Text = "Lotto.conf. (Per la gestione premere il tasto destro)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Black
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label12, 7)
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(2, 0)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1349, 20)
        Me.Label12.TabIndex = 93
        Me.Label12.Text = "DATI DI SCARICO"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(2, 25)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 12)
        Me.Label13.TabIndex = 94
        Me.Label13.Text = "Recipiente"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Black
        Me.TableLayoutPanel6.SetColumnSpan(Me.Label11, 8)
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(2, 0)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(1349, 20)
        Me.Label11.TabIndex = 131
        Me.Label11.Text = "DATI DI CARICO"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(2, 25)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 13)
        Me.Label8.TabIndex = 127
        Me.Label8.Text = "Recipiente"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 0)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(47, 13)
        Me.Label21.TabIndex = 133
        Me.Label21.Text = "Prodotto"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtannatacarico
        '
        Me.txtannatacarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtannatacarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtannatacarico.Location = New System.Drawing.Point(399, 29)
        Me.txtannatacarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtannatacarico.Name = "txtannatacarico"
        Me.txtannatacarico.ReadOnly = True
        Me.txtannatacarico.Size = New System.Drawing.Size(122, 20)
        Me.txtannatacarico.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(399, 5)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 13)
        Me.Label14.TabIndex = 141
        Me.Label14.Text = "Annata"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmagdest
        '
        Me.txtmagdest.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtmagdest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtmagdest.Location = New System.Drawing.Point(575, 24)
        Me.txtmagdest.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtmagdest.Name = "txtmagdest"
        Me.txtmagdest.ReadOnly = True
        Me.txtmagdest.Size = New System.Drawing.Size(418, 20)
        Me.txtmagdest.TabIndex = 167
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(575, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 165
        Me.Label2.Text = "Magazzino dest."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcomm
        '
        Me.txtcomm.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtcomm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcomm.Location = New System.Drawing.Point(787, 24)
        Me.txtcomm.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtcomm.Name = "txtcomm"
        Me.txtcomm.ReadOnly = True
        Me.txtcomm.Size = New System.Drawing.Size(151, 20)
        Me.txtcomm.TabIndex = 162
        '
        'cmbmagazzino
        '
        Me.cmbmagazzino.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbmagazzino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbmagazzino.Location = New System.Drawing.Point(2, 24)
        Me.cmbmagazzino.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.cmbmagazzino.Name = "cmbmagazzino"
        Me.cmbmagazzino.ReadOnly = True
        Me.cmbmagazzino.Size = New System.Drawing.Size(537, 20)
        Me.cmbmagazzino.TabIndex = 161
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(2, 5)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 123
        Me.Label5.Text = "Magazzino"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(787, 5)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 13)
        Me.Label10.TabIndex = 114
        Me.Label10.Text = "Committente"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdatadocumento
        '
        Me.txtdatadocumento.BackColor = System.Drawing.Color.White
        Me.txtdatadocumento.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdatadocumento.Location = New System.Drawing.Point(431, 24)
        Me.txtdatadocumento.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtdatadocumento.Mask = "00/00/0000"
        Me.txtdatadocumento.Name = "txtdatadocumento"
        Me.txtdatadocumento.Size = New System.Drawing.Size(68, 20)
        Me.txtdatadocumento.TabIndex = 2
        Me.txtdatadocumento.ValidatingType = GetType(Date)
        '
        'txtcercaanagrafica
        '
        Me.txtcercaanagrafica.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtcercaanagrafica.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcercaanagrafica.Location = New System.Drawing.Point(2, 24)
        Me.txtcercaanagrafica.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtcercaanagrafica.Multiline = True
        Me.txtcercaanagrafica.Name = "txtcercaanagrafica"
        Me.txtcercaanagrafica.ReadOnly = True
        Me.txtcercaanagrafica.Size = New System.Drawing.Size(362, 48)
        Me.txtcercaanagrafica.TabIndex = 5
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(431, 5)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(51, 13)
        Me.LinkLabel1.TabIndex = 61
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Data doc"
        '
        'txtnum
        '
        Me.txtnum.BackColor = System.Drawing.Color.White
        Me.txtnum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.txtnum.Location = New System.Drawing.Point(503, 24)
        Me.txtnum.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtnum.MaxLength = 10
        Me.txtnum.Name = "txtnum"
        Me.txtnum.Size = New System.Drawing.Size(52, 20)
        Me.txtnum.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(503, 5)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 56
        Me.Label3.Text = "N.°"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(316, 5)
        Me.LinkLabel2.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(50, 13)
        Me.LinkLabel2.TabIndex = 63
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Data Op."
        '
        'cmbnomeclatore
        '
        Me.cmbnomeclatore.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbnomeclatore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbnomeclatore.Location = New System.Drawing.Point(2, 24)
        Me.cmbnomeclatore.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.cmbnomeclatore.Multiline = True
        Me.cmbnomeclatore.Name = "cmbnomeclatore"
        Me.cmbnomeclatore.ReadOnly = True
        Me.cmbnomeclatore.Size = New System.Drawing.Size(181, 48)
        Me.cmbnomeclatore.TabIndex = 0
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(2, 5)
        Me.LinkLabel3.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(104, 13)
        Me.LinkLabel3.TabIndex = 165
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Nomeclatore (F1)"
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        '
        'txtdtop
        '
        Me.txtdtop.BackColor = System.Drawing.Color.White
        Me.txtdtop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdtop.Location = New System.Drawing.Point(316, 24)
        Me.txtdtop.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtdtop.Mask = "00/00/0000"
        Me.txtdtop.Name = "txtdtop"
        Me.txtdtop.Size = New System.Drawing.Size(69, 20)
        Me.txtdtop.TabIndex = 1
        Me.txtdtop.ValidatingType = GetType(Date)
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(773, 5)
        Me.Label34.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(39, 13)
        Me.Label34.TabIndex = 176
        Me.Label34.Text = "Prezzo"
        '
        'txtprezzo
        '
        Me.txtprezzo.BackColor = System.Drawing.Color.White
        Me.txtprezzo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprezzo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprezzo.Location = New System.Drawing.Point(773, 24)
        Me.txtprezzo.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtprezzo.Name = "txtprezzo"
        Me.txtprezzo.Size = New System.Drawing.Size(54, 21)
        Me.txtprezzo.TabIndex = 5
        '
        'chkivt
        '
        Me.chkivt.AutoSize = True
        Me.chkivt.Location = New System.Drawing.Point(10, 21)
        Me.chkivt.Margin = New System.Windows.Forms.Padding(2)
        Me.chkivt.Name = "chkivt"
        Me.chkivt.Size = New System.Drawing.Size(50, 17)
        Me.chkivt.TabIndex = 178
        Me.chkivt.Text = "Ivato"
        Me.chkivt.UseVisualStyleBackColor = True
        '
        'chkpg
        '
        Me.chkpg.AutoSize = True
        Me.chkpg.Location = New System.Drawing.Point(10, 0)
        Me.chkpg.Margin = New System.Windows.Forms.Padding(2)
        Me.chkpg.Name = "chkpg"
        Me.chkpg.Size = New System.Drawing.Size(60, 17)
        Me.chkpg.TabIndex = 179
        Me.chkpg.Text = "Pagato"
        Me.chkpg.UseVisualStyleBackColor = True
        '
        'chkft
        '
        Me.chkft.AutoSize = True
        Me.chkft.Location = New System.Drawing.Point(713, 25)
        Me.chkft.Margin = New System.Windows.Forms.Padding(2, 7, 2, 2)
        Me.chkft.Name = "chkft"
        Me.chkft.Size = New System.Drawing.Size(56, 17)
        Me.chkft.TabIndex = 180
        Me.chkft.Text = "Evaso"
        Me.chkft.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dtgrid1)
        Me.Panel4.Controls.Add(Me.dtgridmovimenti)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Location = New System.Drawing.Point(15, 704)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(518, 40)
        Me.Panel4.TabIndex = 187
        Me.Panel4.Visible = False
        '
        'dtgrid1
        '
        Me.dtgrid1.AllowUserToAddRows = False
        Me.dtgrid1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgrid1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid1.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.art, Me.tipologia, Me.annata, Me.capacita, Me.disp, Me.dtuop, Me.giac, Me.um, Me.blocca, Me.posizione, Me.fkart})
        Me.dtgrid1.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle96.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle96.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle96.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle96.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle96.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle96.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid1.DefaultCellStyle = DataGridViewCellStyle96
        Me.dtgrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid1.GridColor = System.Drawing.Color.White
        Me.dtgrid1.Location = New System.Drawing.Point(0, 0)
        Me.dtgrid1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid1.Name = "dtgrid1"
        Me.dtgrid1.ReadOnly = True
        Me.dtgrid1.RowHeadersVisible = False
        Me.dtgrid1.RowTemplate.Height = 24
        Me.dtgrid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid1.Size = New System.Drawing.Size(193, 3)
        Me.dtgrid1.TabIndex = 23
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'codice
        '
        Me.codice.FillWeight = 40.0!
        Me.codice.HeaderText = "Rec."
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'art
        '
        Me.art.HeaderText = "Articolo"
        Me.art.Name = "art"
        Me.art.ReadOnly = True
        '
        'tipologia
        '
        Me.tipologia.HeaderText = "Tipologia"
        Me.tipologia.Name = "tipologia"
        Me.tipologia.ReadOnly = True
        '
        'annata
        '
        Me.annata.FillWeight = 40.0!
        Me.annata.HeaderText = "Annata"
        Me.annata.Name = "annata"
        Me.annata.ReadOnly = True
        '
        'capacita
        '
        DataGridViewCellStyle99.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle99.Format = "N0"
        Me.capacita.DefaultCellStyle = DataGridViewCellStyle99
        Me.capacita.FillWeight = 40.0!
        Me.capacita.HeaderText = "Capacità"
        Me.capacita.Name = "capacita"
        Me.capacita.ReadOnly = True
        '
        'disp
        '
        DataGridViewCellStyle101.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle101.Format = "N0"
        Me.disp.DefaultCellStyle = DataGridViewCellStyle101
        Me.disp.FillWeight = 50.0!
        Me.disp.HeaderText = "Disp. "
        Me.disp.Name = "disp"
        Me.disp.ReadOnly = True
        '
        'dtuop
        '
        DataGridViewCellStyle104.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle104.Format = "d"
        DataGridViewCellStyle104.NullValue = Nothing
        Me.dtuop.DefaultCellStyle = DataGridViewCellStyle104
        Me.dtuop.FillWeight = 40.0!
        Me.dtuop.HeaderText = "U.op"
        Me.dtuop.Name = "dtuop"
        Me.dtuop.ReadOnly = True
        '
        'giac
        '
        DataGridViewCellStyle107.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle107.BackColor = System.Drawing.Color.PeachPuff
        DataGridViewCellStyle107.Format = "N0"
        Me.giac.DefaultCellStyle = DataGridViewCellStyle107
        Me.giac.FillWeight = 40.0!
        Me.giac.HeaderText = "Giac. "
        Me.giac.Name = "giac"
        Me.giac.ReadOnly = True
        '
        'um
        '
        Me.um.FillWeight = 30.0!
        Me.um.HeaderText = "Um"
        Me.um.Name = "um"
        Me.um.ReadOnly = True
        '
        'blocca
        '
        Me.blocca.HeaderText = "Errore"
        Me.blocca.Name = "blocca"
        Me.blocca.ReadOnly = True
        Me.blocca.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.blocca.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.blocca.Visible = False
        '
        'posizione
        '
        Me.posizione.HeaderText = "posizione"
        Me.posizione.Name = "posizione"
        Me.posizione.ReadOnly = True
        Me.posizione.Visible = False
        '
        'fkart
        '
        Me.fkart.HeaderText = "fkart"
        Me.fkart.Name = "fkart"
        Me.fkart.ReadOnly = True
        Me.fkart.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CaricaMovimentiToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(169, 26)
        '
        'CaricaMovimentiToolStripMenuItem
        '
        Me.CaricaMovimentiToolStripMenuItem.Name = "CaricaMovimentiToolStripMenuItem"
        Me.CaricaMovimentiToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.CaricaMovimentiToolStripMenuItem.Text = "Carica movimenti"
        '
        'dtgridmovimenti
        '
        Me.dtgridmovimenti.AllowUserToAddRows = False
        Me.dtgridmovimenti.AllowUserToDeleteRows = False
        DataGridViewCellStyle110.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle110.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridmovimenti.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle110
        Me.dtgridmovimenti.BackgroundColor = System.Drawing.Color.White
        Me.dtgridmovimenti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgridmovimenti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.espsi, Me.nopz, Me.nop, Me.dtop, Me.soggetto, Me.tipodoc, Me.magdest, Me.ndoc, Me.dtdoc, Me.lotto, Me.comm, Me.codart, Me.cultivar, Me.DataGridViewTextBoxColumn4, Me.Carico, Me.Scarico, Me.pz, Me.prezzo, Me.ltcf, Me.anno, Me.nomc, Me.DataGridViewTextBoxColumn5, Me.annoes, Me.note, Me.bl, Me.fkanag})
        DataGridViewCellStyle111.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle111.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle111.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle111.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle111.SelectionBackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle111.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle111.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridmovimenti.DefaultCellStyle = DataGridViewCellStyle111
        Me.dtgridmovimenti.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dtgridmovimenti.GridColor = System.Drawing.Color.White
        Me.dtgridmovimenti.Location = New System.Drawing.Point(0, 3)
        Me.dtgridmovimenti.Margin = New System.Windows.Forms.Padding(2)
        Me.dtgridmovimenti.Name = "dtgridmovimenti"
        Me.dtgridmovimenti.ReadOnly = True
        Me.dtgridmovimenti.RowHeadersVisible = False
        Me.dtgridmovimenti.RowTemplate.Height = 24
        Me.dtgridmovimenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgridmovimenti.Size = New System.Drawing.Size(193, 37)
        Me.dtgridmovimenti.TabIndex = 27
        Me.dtgridmovimenti.Visible = False
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.Frozen = True
        Me.DataGridViewTextBoxColumn3.HeaderText = "id"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'espsi
        '
        Me.espsi.Frozen = True
        Me.espsi.HeaderText = "Esp.Sian"
        Me.espsi.Name = "espsi"
        Me.espsi.ReadOnly = True
        Me.espsi.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.espsi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.espsi.Visible = False
        Me.espsi.Width = 80
        '
        'nopz
        '
        Me.nopz.FillWeight = 30.0!
        Me.nopz.Frozen = True
        Me.nopz.HeaderText = "N.Op."
        Me.nopz.Name = "nopz"
        Me.nopz.ReadOnly = True
        Me.nopz.Width = 70
        '
        'nop
        '
        DataGridViewCellStyle112.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle112.Format = "d"
        DataGridViewCellStyle112.NullValue = Nothing
        Me.nop.DefaultCellStyle = DataGridViewCellStyle112
        Me.nop.FillWeight = 30.0!
        Me.nop.Frozen = True
        Me.nop.HeaderText = "N.O.Sian"
        Me.nop.Name = "nop"
        Me.nop.ReadOnly = True
        Me.nop.Width = 70
        '
        'dtop
        '
        Me.dtop.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle15.Format = "d"
        DataGridViewCellStyle15.NullValue = Nothing
        Me.dtop.DefaultCellStyle = DataGridViewCellStyle15
        Me.dtop.FillWeight = 20.0!
        Me.dtop.Frozen = True
        Me.dtop.HeaderText = "Data Opz."
        Me.dtop.Name = "dtop"
        Me.dtop.ReadOnly = True
        '
        'soggetto
        '
        Me.soggetto.Frozen = True
        Me.soggetto.HeaderText = "Causale"
        Me.soggetto.Name = "soggetto"
        Me.soggetto.ReadOnly = True
        Me.soggetto.Width = 150
        '
        'tipodoc
        '
        Me.tipodoc.Frozen = True
        Me.tipodoc.HeaderText = "Tipo doc."
        Me.tipodoc.Name = "tipodoc"
        Me.tipodoc.ReadOnly = True
        Me.tipodoc.Visible = False
        '
        'magdest
        '
        Me.magdest.HeaderText = "Mag. dest"
        Me.magdest.Name = "magdest"
        Me.magdest.ReadOnly = True
        '
        'ndoc
        '
        Me.ndoc.FillWeight = 20.0!
        Me.ndoc.HeaderText = "N.Doc"
        Me.ndoc.Name = "ndoc"
        Me.ndoc.ReadOnly = True
        Me.ndoc.Width = 60
        '
        'dtdoc
        '
        DataGridViewCellStyle113.Format = "d"
        DataGridViewCellStyle113.NullValue = Nothing
        Me.dtdoc.DefaultCellStyle = DataGridViewCellStyle113
        Me.dtdoc.FillWeight = 20.0!
        Me.dtdoc.HeaderText = "Dt.Doc"
        Me.dtdoc.Name = "dtdoc"
        Me.dtdoc.ReadOnly = True
        '
        'lotto
        '
        Me.lotto.FillWeight = 80.0!
        Me.lotto.HeaderText = "Soggetto"
        Me.lotto.Name = "lotto"
        Me.lotto.ReadOnly = True
        Me.lotto.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lotto.Width = 250
        '
        'comm
        '
        Me.comm.HeaderText = "Committente"
        Me.comm.Name = "comm"
        Me.comm.ReadOnly = True
        Me.comm.Visible = False
        Me.comm.Width = 200
        '
        'codart
        '
        Me.codart.FillWeight = 80.0!
        Me.codart.HeaderText = "Articolo"
        Me.codart.Name = "codart"
        Me.codart.ReadOnly = True
        Me.codart.Width = 200
        '
        'cultivar
        '
        Me.cultivar.FillWeight = 30.0!
        Me.cultivar.HeaderText = "Tipologia"
        Me.cultivar.Name = "cultivar"
        Me.cultivar.ReadOnly = True
        Me.cultivar.Width = 150
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.FillWeight = 50.0!
        Me.DataGridViewTextBoxColumn4.HeaderText = "Annata"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 80
        '
        'Carico
        '
        DataGridViewCellStyle114.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle114.Format = "N0"
        Me.Carico.DefaultCellStyle = DataGridViewCellStyle114
        Me.Carico.FillWeight = 50.0!
        Me.Carico.HeaderText = "Carico"
        Me.Carico.Name = "Carico"
        Me.Carico.ReadOnly = True
        Me.Carico.Width = 80
        '
        'Scarico
        '
        DataGridViewCellStyle115.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle115.Format = "N0"
        Me.Scarico.DefaultCellStyle = DataGridViewCellStyle115
        Me.Scarico.FillWeight = 50.0!
        Me.Scarico.HeaderText = "Scarico"
        Me.Scarico.Name = "Scarico"
        Me.Scarico.ReadOnly = True
        Me.Scarico.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Scarico.Width = 80
        '
        'pz
        '
        DataGridViewCellStyle116.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pz.DefaultCellStyle = DataGridViewCellStyle116
        Me.pz.HeaderText = "Prezzo"
        Me.pz.Name = "pz"
        Me.pz.ReadOnly = True
        Me.pz.Visible = False
        Me.pz.Width = 80
        '
        'prezzo
        '
        DataGridViewCellStyle117.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle117.Format = "N2"
        Me.prezzo.DefaultCellStyle = DataGridViewCellStyle117
        Me.prezzo.FillWeight = 40.0!
        Me.prezzo.HeaderText = "Rec."
        Me.prezzo.Name = "prezzo"
        Me.prezzo.ReadOnly = True
        '
        'ltcf
        '
        Me.ltcf.HeaderText = "Lotto conf"
        Me.ltcf.Name = "ltcf"
        Me.ltcf.ReadOnly = True
        Me.ltcf.Visible = False
        Me.ltcf.Width = 150
        '
        'anno
        '
        DataGridViewCellStyle118.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle118.Format = "N0"
        Me.anno.DefaultCellStyle = DataGridViewCellStyle118
        Me.anno.FillWeight = 60.0!
        Me.anno.HeaderText = "Giac. Prima"
        Me.anno.Name = "anno"
        Me.anno.ReadOnly = True
        Me.anno.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.anno.Width = 80
        '
        'nomc
        '
        DataGridViewCellStyle119.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle119.Format = "N0"
        Me.nomc.DefaultCellStyle = DataGridViewCellStyle119
        Me.nomc.FillWeight = 60.0!
        Me.nomc.HeaderText = "Giac dopo"
        Me.nomc.Name = "nomc"
        Me.nomc.ReadOnly = True
        Me.nomc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.nomc.Width = 80
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.FillWeight = 40.0!
        Me.DataGridViewTextBoxColumn5.HeaderText = "Um"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        Me.DataGridViewTextBoxColumn5.Width = 36
        '
        'annoes
        '
        Me.annoes.HeaderText = "Anno"
        Me.annoes.Name = "annoes"
        Me.annoes.ReadOnly = True
        Me.annoes.Visible = False
        '
        'note
        '
        Me.note.HeaderText = "Note"
        Me.note.Name = "note"
        Me.note.ReadOnly = True
        Me.note.Width = 300
        '
        'bl
        '
        Me.bl.HeaderText = "Blocca"
        Me.bl.Name = "bl"
        Me.bl.ReadOnly = True
        Me.bl.Visible = False
        '
        'fkanag
        '
        Me.fkanag.HeaderText = "fkanag"
        Me.fkanag.Name = "fkanag"
        Me.fkanag.ReadOnly = True
        Me.fkanag.Visible = False
        '
        'Panel5
        '
        Me.Panel5.AutoScroll = True
        Me.Panel5.Controls.Add(Me.TextBox2)
        Me.Panel5.Controls.Add(Me.Label28)
        Me.Panel5.Controls.Add(Me.txtdal)
        Me.Panel5.Controls.Add(Me.chkgiac)
        Me.Panel5.Controls.Add(Me.chkvismovimenti)
        Me.Panel5.Controls.Add(Me.txtcerca)
        Me.Panel5.Controls.Add(Me.Label35)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.chkincv)
        Me.Panel5.Controls.Add(Me.chkct)
        Me.Panel5.Controls.Add(Me.chklavorazione)
        Me.Panel5.Controls.Add(Me.cmbcultivar)
        Me.Panel5.Controls.Add(Me.Label36)
        Me.Panel5.Controls.Add(Me.chkbio)
        Me.Panel5.Controls.Add(Me.chkef)
        Me.Panel5.Controls.Add(Me.chkprimasprem)
        Me.Panel5.Controls.Add(Me.dtgriorspsian)
        Me.Panel5.Controls.Add(Me.btnorspec)
        Me.Panel5.Controls.Add(Me.Label38)
        Me.Panel5.Controls.Add(Me.cmborsian)
        Me.Panel5.Controls.Add(Me.Label39)
        Me.Panel5.Controls.Add(Me.cmbcatsian)
        Me.Panel5.Controls.Add(Me.btnfiltra)
        Me.Panel5.Controls.Add(Me.LinkLabel7)
        Me.Panel5.Controls.Add(Me.TextBox3)
        Me.Panel5.Controls.Add(Me.Label40)
        Me.Panel5.Controls.Add(Me.TextBox4)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel5.Location = New System.Drawing.Point(193, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(325, 40)
        Me.Panel5.TabIndex = 24
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(147, 491)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(60, 20)
        Me.TextBox2.TabIndex = 187
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(102, 492)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(39, 13)
        Me.Label28.TabIndex = 186
        Me.Label28.Text = "Da gg."
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdal.Location = New System.Drawing.Point(105, 516)
        Me.txtdal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(105, 20)
        Me.txtdal.TabIndex = 185
        '
        'chkgiac
        '
        Me.chkgiac.AutoSize = True
        Me.chkgiac.Location = New System.Drawing.Point(10, 510)
        Me.chkgiac.Name = "chkgiac"
        Me.chkgiac.Size = New System.Drawing.Size(71, 17)
        Me.chkgiac.TabIndex = 184
        Me.chkgiac.Text = "Giacenza"
        Me.chkgiac.UseVisualStyleBackColor = True
        '
        'chkvismovimenti
        '
        Me.chkvismovimenti.AutoSize = True
        Me.chkvismovimenti.Location = New System.Drawing.Point(10, 491)
        Me.chkvismovimenti.Name = "chkvismovimenti"
        Me.chkvismovimenti.Size = New System.Drawing.Size(82, 17)
        Me.chkvismovimenti.TabIndex = 183
        Me.chkvismovimenti.Text = "Carica mov."
        Me.chkvismovimenti.UseVisualStyleBackColor = True
        '
        'txtcerca
        '
        Me.txtcerca.Location = New System.Drawing.Point(9, 96)
        Me.txtcerca.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtcerca.Name = "txtcerca"
        Me.txtcerca.Size = New System.Drawing.Size(116, 20)
        Me.txtcerca.TabIndex = 0
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label35.Location = New System.Drawing.Point(9, 80)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(58, 13)
        Me.Label35.TabIndex = 182
        Me.Label35.Text = "Recipiente"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.cerca
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.Location = New System.Drawing.Point(215, 485)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(86, 56)
        Me.Button2.TabIndex = 181
        Me.Button2.Text = "Filtra"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button2.UseVisualStyleBackColor = True
        '
        'chkincv
        '
        Me.chkincv.AutoSize = True
        Me.chkincv.Enabled = False
        Me.chkincv.Location = New System.Drawing.Point(22, 405)
        Me.chkincv.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkincv.Name = "chkincv"
        Me.chkincv.Size = New System.Drawing.Size(96, 17)
        Me.chkincv.TabIndex = 180
        Me.chkincv.Text = "In conversione"
        Me.chkincv.UseVisualStyleBackColor = True
        '
        'chkct
        '
        Me.chkct.AutoSize = True
        Me.chkct.Enabled = False
        Me.chkct.Location = New System.Drawing.Point(165, 379)
        Me.chkct.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkct.Name = "chkct"
        Me.chkct.Size = New System.Drawing.Size(76, 17)
        Me.chkct.TabIndex = 179
        Me.chkct.Text = "Conto terzi"
        Me.chkct.UseVisualStyleBackColor = True
        '
        'chklavorazione
        '
        Me.chklavorazione.AutoSize = True
        Me.chklavorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklavorazione.Location = New System.Drawing.Point(8, 321)
        Me.chklavorazione.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chklavorazione.Name = "chklavorazione"
        Me.chklavorazione.Size = New System.Drawing.Size(116, 21)
        Me.chklavorazione.TabIndex = 178
        Me.chklavorazione.Text = "Lavorazione"
        Me.chklavorazione.UseVisualStyleBackColor = True
        '
        'cmbcultivar
        '
        Me.cmbcultivar.FormattingEnabled = True
        Me.cmbcultivar.Location = New System.Drawing.Point(9, 448)
        Me.cmbcultivar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbcultivar.Name = "cmbcultivar"
        Me.cmbcultivar.Size = New System.Drawing.Size(292, 21)
        Me.cmbcultivar.TabIndex = 177
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 433)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(50, 13)
        Me.Label36.TabIndex = 176
        Me.Label36.Text = "Tipologia"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkbio
        '
        Me.chkbio.AutoSize = True
        Me.chkbio.Enabled = False
        Me.chkbio.Location = New System.Drawing.Point(21, 379)
        Me.chkbio.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkbio.Name = "chkbio"
        Me.chkbio.Size = New System.Drawing.Size(69, 17)
        Me.chkbio.TabIndex = 175
        Me.chkbio.Text = "Biologico"
        Me.chkbio.UseVisualStyleBackColor = True
        '
        'chkef
        '
        Me.chkef.AutoSize = True
        Me.chkef.Enabled = False
        Me.chkef.Location = New System.Drawing.Point(165, 353)
        Me.chkef.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkef.Name = "chkef"
        Me.chkef.Size = New System.Drawing.Size(104, 17)
        Me.chkef.TabIndex = 174
        Me.chkef.Text = "Estratto a freddo"
        Me.chkef.UseVisualStyleBackColor = True
        '
        'chkprimasprem
        '
        Me.chkprimasprem.AutoSize = True
        Me.chkprimasprem.Enabled = False
        Me.chkprimasprem.Location = New System.Drawing.Point(22, 353)
        Me.chkprimasprem.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkprimasprem.Name = "chkprimasprem"
        Me.chkprimasprem.Size = New System.Drawing.Size(103, 17)
        Me.chkprimasprem.TabIndex = 173
        Me.chkprimasprem.Text = "Prima spremitura"
        Me.chkprimasprem.UseVisualStyleBackColor = True
        '
        'dtgriorspsian
        '
        Me.dtgriorspsian.AllowUserToAddRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgriorspsian.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dtgriorspsian.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgriorspsian.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgriorspsian.BackgroundColor = System.Drawing.Color.White
        Me.dtgriorspsian.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgriorspsian.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgriorspsian.DefaultCellStyle = DataGridViewCellStyle3
        Me.dtgriorspsian.GridColor = System.Drawing.Color.White
        Me.dtgriorspsian.Location = New System.Drawing.Point(8, 212)
        Me.dtgriorspsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgriorspsian.Name = "dtgriorspsian"
        Me.dtgriorspsian.ReadOnly = True
        Me.dtgriorspsian.RowHeadersVisible = False
        Me.dtgriorspsian.RowTemplate.Height = 24
        Me.dtgriorspsian.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgriorspsian.Size = New System.Drawing.Size(224, 97)
        Me.dtgriorspsian.TabIndex = 170
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "id"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Denominazione"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'btnorspec
        '
        Me.btnorspec.Image = My.Resources.Resources._16bin
        Me.btnorspec.Location = New System.Drawing.Point(238, 212)
        Me.btnorspec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnorspec.Name = "btnorspec"
        Me.btnorspec.Size = New System.Drawing.Size(42, 35)
        Me.btnorspec.TabIndex = 172
        Me.btnorspec.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 168)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(40, 13)
        Me.Label38.TabIndex = 168
        Me.Label38.Text = "Origine"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmborsian
        '
        Me.cmborsian.DropDownWidth = 750
        Me.cmborsian.FormattingEnabled = True
        Me.cmborsian.Location = New System.Drawing.Point(7, 187)
        Me.cmborsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmborsian.Name = "cmborsian"
        Me.cmborsian.Size = New System.Drawing.Size(273, 21)
        Me.cmborsian.TabIndex = 169
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 123)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(52, 13)
        Me.Label39.TabIndex = 166
        Me.Label39.Text = "Categoria"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbcatsian
        '
        Me.cmbcatsian.DropDownWidth = 500
        Me.cmbcatsian.FormattingEnabled = True
        Me.cmbcatsian.Location = New System.Drawing.Point(8, 139)
        Me.cmbcatsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbcatsian.Name = "cmbcatsian"
        Me.cmbcatsian.Size = New System.Drawing.Size(273, 21)
        Me.cmbcatsian.TabIndex = 167
        '
        'btnfiltra
        '
        Me.btnfiltra.Image = My.Resources.Resources.if_11_Search_106236
        Me.btnfiltra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfiltra.Location = New System.Drawing.Point(9, 695)
        Me.btnfiltra.Name = "btnfiltra"
        Me.btnfiltra.Size = New System.Drawing.Size(93, 57)
        Me.btnfiltra.TabIndex = 131
        Me.btnfiltra.Text = "Filtra"
        Me.btnfiltra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnfiltra.UseVisualStyleBackColor = True
        Me.btnfiltra.Visible = False
        '
        'LinkLabel7
        '
        Me.LinkLabel7.AutoSize = True
        Me.LinkLabel7.Location = New System.Drawing.Point(6, 7)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(63, 13)
        Me.LinkLabel7.TabIndex = 129
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "Giacenza al"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(98, 7)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(90, 20)
        Me.TextBox3.TabIndex = 128
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(9, 37)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(58, 13)
        Me.Label40.TabIndex = 1
        Me.Label40.Text = "Magazzino"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(7, 54)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(253, 20)
        Me.TextBox4.TabIndex = 0
        '
        'txtdisp
        '
        Me.txtdisp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtdisp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdisp.Location = New System.Drawing.Point(213, 47)
        Me.txtdisp.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtdisp.Name = "txtdisp"
        Me.txtdisp.ReadOnly = True
        Me.txtdisp.Size = New System.Drawing.Size(137, 20)
        Me.txtdisp.TabIndex = 191
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(213, 25)
        Me.Label22.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(98, 13)
        Me.Label22.TabIndex = 192
        Me.Label22.Text = "Disponibilità attuale"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Location = New System.Drawing.Point(44, 5)
        Me.LinkLabel6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(23, 13)
        Me.LinkLabel6.TabIndex = 189
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "Kg."
        Me.LinkLabel6.Visible = False
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Location = New System.Drawing.Point(2, 3)
        Me.LinkLabel5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(19, 13)
        Me.LinkLabel5.TabIndex = 188
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Lt."
        '
        'txtnote
        '
        Me.txtnote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnote.Location = New System.Drawing.Point(145, 20)
        Me.txtnote.Margin = New System.Windows.Forms.Padding(2)
        Me.txtnote.MaxLength = 300
        Me.txtnote.Multiline = True
        Me.txtnote.Name = "txtnote"
        Me.txtnote.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtnote.Size = New System.Drawing.Size(314, 61)
        Me.txtnote.TabIndex = 7
        '
        'txttipodoc
        '
        Me.txttipodoc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txttipodoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttipodoc.Location = New System.Drawing.Point(559, 24)
        Me.txttipodoc.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txttipodoc.Name = "txttipodoc"
        Me.txttipodoc.ReadOnly = True
        Me.txttipodoc.Size = New System.Drawing.Size(118, 20)
        Me.txttipodoc.TabIndex = 4
        '
        'txtdsfd
        '
        Me.txtdsfd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdsfd.Location = New System.Drawing.Point(498, 24)
        Me.txtdsfd.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtdsfd.Multiline = True
        Me.txtdsfd.Name = "txtdsfd"
        Me.txtdsfd.ReadOnly = True
        Me.txtdsfd.Size = New System.Drawing.Size(253, 48)
        Me.txtdsfd.TabIndex = 198
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(498, 5)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(37, 13)
        Me.Label17.TabIndex = 199
        Me.Label17.Text = "Fondo"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(2, 5)
        Me.LinkLabel4.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(50, 13)
        Me.LinkLabel4.TabIndex = 181
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Soggetto"
        '
        'txtgiac
        '
        Me.txtgiac.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtgiac.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtgiac.Location = New System.Drawing.Point(195, 43)
        Me.txtgiac.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtgiac.Name = "txtgiac"
        Me.txtgiac.ReadOnly = True
        Me.txtgiac.Size = New System.Drawing.Size(28, 20)
        Me.txtgiac.TabIndex = 183
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(195, 25)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(25, 12)
        Me.Label20.TabIndex = 184
        Me.Label20.Text = "Giacenza attuale"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 15
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.581!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.8195!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 42.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.81663!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.983633!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.44026!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.26143!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 433.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtorario, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbnomeclatore, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel6, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txttipodoc, 7, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdtop, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel1, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdatadocumento, 5, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chkft, 9, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtprezzo, 10, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnum, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btncercatipodoc, 8, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label34, 10, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel8, 11, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel8, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnopcaus, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label30, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel20, 14, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 70)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1353, 74)
        Me.TableLayoutPanel1.TabIndex = 188
        '
        'txtorario
        '
        Me.txtorario.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtorario.Location = New System.Drawing.Point(390, 24)
        Me.txtorario.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtorario.Mask = "00:00"
        Me.txtorario.Name = "txtorario"
        Me.txtorario.Size = New System.Drawing.Size(36, 20)
        Me.txtorario.TabIndex = 189
        Me.txtorario.Text = "0000"
        Me.txtorario.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtorario.ValidatingType = GetType(Date)
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.btncercanom)
        Me.Panel6.Controls.Add(Me.btnaggnomeclatore)
        Me.Panel6.Location = New System.Drawing.Point(188, 21)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(69, 32)
        Me.Panel6.TabIndex = 166
        '
        'btncercanom
        '
        Me.btncercanom.Image = My.Resources.Resources._16bin
        Me.btncercanom.Location = New System.Drawing.Point(2, 2)
        Me.btncercanom.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercanom.Name = "btncercanom"
        Me.btncercanom.Size = New System.Drawing.Size(28, 25)
        Me.btncercanom.TabIndex = 91
        Me.btncercanom.TabStop = False
        Me.btncercanom.UseVisualStyleBackColor = True
        '
        'btnaggnomeclatore
        '
        Me.btnaggnomeclatore.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggnomeclatore.Location = New System.Drawing.Point(33, 2)
        Me.btnaggnomeclatore.Margin = New System.Windows.Forms.Padding(2)
        Me.btnaggnomeclatore.Name = "btnaggnomeclatore"
        Me.btnaggnomeclatore.Size = New System.Drawing.Size(28, 25)
        Me.btnaggnomeclatore.TabIndex = 45
        Me.btnaggnomeclatore.TabStop = False
        Me.btnaggnomeclatore.UseVisualStyleBackColor = True
        '
        'btncercatipodoc
        '
        Me.btncercatipodoc.Image = My.Resources.Resources.if_ic_undo_48px_352187
        Me.btncercatipodoc.Location = New System.Drawing.Point(681, 20)
        Me.btncercatipodoc.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercatipodoc.Name = "btncercatipodoc"
        Me.btncercatipodoc.Size = New System.Drawing.Size(28, 25)
        Me.btncercatipodoc.TabIndex = 202
        Me.btncercatipodoc.TabStop = False
        Me.btncercatipodoc.UseVisualStyleBackColor = True
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.chkpg)
        Me.Panel8.Controls.Add(Me.chkivt)
        Me.Panel8.Location = New System.Drawing.Point(832, 21)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(82, 37)
        Me.Panel8.TabIndex = 203
        '
        'LinkLabel8
        '
        Me.LinkLabel8.AutoSize = True
        Me.LinkLabel8.Location = New System.Drawing.Point(560, 5)
        Me.LinkLabel8.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(52, 13)
        Me.LinkLabel8.TabIndex = 204
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "Tipo doc."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(263, 5)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 207
        Me.Label4.Text = "N.Op."
        '
        'txtnopcaus
        '
        Me.txtnopcaus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnopcaus.Location = New System.Drawing.Point(263, 24)
        Me.txtnopcaus.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtnopcaus.Name = "txtnopcaus"
        Me.txtnopcaus.Size = New System.Drawing.Size(48, 20)
        Me.txtnopcaus.TabIndex = 208
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(390, 5)
        Me.Label30.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(24, 13)
        Me.Label30.TabIndex = 206
        Me.Label30.Text = "Ora"
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.chkfattura)
        Me.Panel20.Controls.Add(Me.chkricvpag)
        Me.Panel20.Controls.Add(Me.CHKAUTFT)
        Me.Panel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel20.Location = New System.Drawing.Point(920, 21)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(430, 50)
        Me.Panel20.TabIndex = 209
        '
        'chkfattura
        '
        Me.chkfattura.AutoSize = True
        Me.chkfattura.Location = New System.Drawing.Point(192, 11)
        Me.chkfattura.Name = "chkfattura"
        Me.chkfattura.Size = New System.Drawing.Size(59, 17)
        Me.chkfattura.TabIndex = 2
        Me.chkfattura.Text = "Fattura"
        Me.chkfattura.UseVisualStyleBackColor = True
        '
        'chkricvpag
        '
        Me.chkricvpag.AutoSize = True
        Me.chkricvpag.Location = New System.Drawing.Point(93, 11)
        Me.chkricvpag.Name = "chkricvpag"
        Me.chkricvpag.Size = New System.Drawing.Size(93, 17)
        Me.chkricvpag.TabIndex = 1
        Me.chkricvpag.Text = "Ricevuta pag."
        Me.chkricvpag.UseVisualStyleBackColor = True
        '
        'CHKAUTFT
        '
        Me.CHKAUTFT.AutoSize = True
        Me.CHKAUTFT.Location = New System.Drawing.Point(9, 11)
        Me.CHKAUTFT.Name = "CHKAUTFT"
        Me.CHKAUTFT.Size = New System.Drawing.Size(78, 17)
        Me.CHKAUTFT.TabIndex = 0
        Me.CHKAUTFT.Text = "Autofattura"
        Me.CHKAUTFT.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 6
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.02842!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.07494!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.89664!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 411.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.LinkLabel4, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtcercaanagrafica, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel7, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label17, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtcomm, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtdsfd, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.btncercafd, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label10, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel9, 5, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 192)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1353, 74)
        Me.TableLayoutPanel2.TabIndex = 189
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Button12)
        Me.Panel7.Controls.Add(Me.btnlistaanag)
        Me.Panel7.Controls.Add(Me.btnagganag)
        Me.Panel7.Controls.Add(Me.btnuidanag)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Location = New System.Drawing.Point(369, 21)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(124, 50)
        Me.Panel7.TabIndex = 182
        '
        'Button12
        '
        Me.Button12.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button12.Location = New System.Drawing.Point(94, 0)
        Me.Button12.Margin = New System.Windows.Forms.Padding(2)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(28, 25)
        Me.Button12.TabIndex = 204
        Me.Button12.TabStop = False
        Me.Button12.UseVisualStyleBackColor = True
        '
        'btnlistaanag
        '
        Me.btnlistaanag.Image = My.Resources.Resources._16bin
        Me.btnlistaanag.Location = New System.Drawing.Point(2, 0)
        Me.btnlistaanag.Margin = New System.Windows.Forms.Padding(2)
        Me.btnlistaanag.Name = "btnlistaanag"
        Me.btnlistaanag.Size = New System.Drawing.Size(28, 25)
        Me.btnlistaanag.TabIndex = 90
        Me.btnlistaanag.TabStop = False
        Me.btnlistaanag.UseVisualStyleBackColor = True
        '
        'btnagganag
        '
        Me.btnagganag.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnagganag.Location = New System.Drawing.Point(32, 0)
        Me.btnagganag.Margin = New System.Windows.Forms.Padding(2)
        Me.btnagganag.Name = "btnagganag"
        Me.btnagganag.Size = New System.Drawing.Size(28, 25)
        Me.btnagganag.TabIndex = 91
        Me.btnagganag.TabStop = False
        Me.btnagganag.UseVisualStyleBackColor = True
        '
        'btnuidanag
        '
        Me.btnuidanag.Image = My.Resources.Resources.check1
        Me.btnuidanag.Location = New System.Drawing.Point(62, 0)
        Me.btnuidanag.Margin = New System.Windows.Forms.Padding(2)
        Me.btnuidanag.Name = "btnuidanag"
        Me.btnuidanag.Size = New System.Drawing.Size(28, 25)
        Me.btnuidanag.TabIndex = 168
        Me.btnuidanag.TabStop = False
        Me.btnuidanag.UseVisualStyleBackColor = True
        '
        'btncercafd
        '
        Me.btncercafd.Image = My.Resources.Resources._16bin
        Me.btncercafd.Location = New System.Drawing.Point(755, 20)
        Me.btncercafd.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercafd.Name = "btncercafd"
        Me.btncercafd.Size = New System.Drawing.Size(28, 25)
        Me.btncercafd.TabIndex = 200
        Me.btncercafd.TabStop = False
        Me.btncercafd.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.btnannullacomm)
        Me.Panel9.Controls.Add(Me.Button5)
        Me.Panel9.Controls.Add(Me.Button4)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel9.Location = New System.Drawing.Point(943, 21)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(407, 50)
        Me.Panel9.TabIndex = 201
        '
        'btnannullacomm
        '
        Me.btnannullacomm.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullacomm.Location = New System.Drawing.Point(66, 0)
        Me.btnannullacomm.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannullacomm.Name = "btnannullacomm"
        Me.btnannullacomm.Size = New System.Drawing.Size(28, 25)
        Me.btnannullacomm.TabIndex = 203
        Me.btnannullacomm.TabStop = False
        Me.btnannullacomm.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Image = My.Resources.Resources._16bin
        Me.Button5.Location = New System.Drawing.Point(2, -1)
        Me.Button5.Margin = New System.Windows.Forms.Padding(2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(28, 25)
        Me.Button5.TabIndex = 163
        Me.Button5.TabStop = False
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.Button4.Location = New System.Drawing.Point(34, 0)
        Me.Button4.Margin = New System.Windows.Forms.Padding(2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(28, 25)
        Me.Button4.TabIndex = 164
        Me.Button4.TabStop = False
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 56.20789!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 43.79211!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 357.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel21, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtmagdest, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.cmbmagazzino, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.btnaggmag, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label2, 2, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 144)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1353, 48)
        Me.TableLayoutPanel3.TabIndex = 190
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.Button15)
        Me.Panel21.Controls.Add(Me.Button14)
        Me.Panel21.Controls.Add(Me.Label46)
        Me.Panel21.Controls.Add(Me.txtcoduscita)
        Me.Panel21.Controls.Add(Me.Button13)
        Me.Panel21.Controls.Add(Me.btnaggmagdest)
        Me.Panel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel21.Location = New System.Drawing.Point(998, 21)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(352, 24)
        Me.Panel21.TabIndex = 204
        '
        'Button15
        '
        Me.Button15.Image = My.Resources.Resources._16bin
        Me.Button15.Location = New System.Drawing.Point(219, -1)
        Me.Button15.Margin = New System.Windows.Forms.Padding(2, 5, 2, 2)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(28, 25)
        Me.Button15.TabIndex = 208
        Me.Button15.TabStop = False
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.Button14.Location = New System.Drawing.Point(187, -1)
        Me.Button14.Margin = New System.Windows.Forms.Padding(2, 5, 2, 2)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(28, 25)
        Me.Button14.TabIndex = 207
        Me.Button14.TabStop = False
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(65, 5)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(59, 13)
        Me.Label46.TabIndex = 206
        Me.Label46.Text = "Cod.Uscita"
        '
        'txtcoduscita
        '
        Me.txtcoduscita.Location = New System.Drawing.Point(130, 1)
        Me.txtcoduscita.Name = "txtcoduscita"
        Me.txtcoduscita.Size = New System.Drawing.Size(52, 20)
        Me.txtcoduscita.TabIndex = 205
        '
        'Button13
        '
        Me.Button13.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button13.Location = New System.Drawing.Point(32, 0)
        Me.Button13.Margin = New System.Windows.Forms.Padding(2)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(28, 25)
        Me.Button13.TabIndex = 204
        Me.Button13.TabStop = False
        Me.Button13.UseVisualStyleBackColor = True
        '
        'btnaggmagdest
        '
        Me.btnaggmagdest.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggmagdest.Location = New System.Drawing.Point(0, 0)
        Me.btnaggmagdest.Margin = New System.Windows.Forms.Padding(2, 5, 2, 2)
        Me.btnaggmagdest.Name = "btnaggmagdest"
        Me.btnaggmagdest.Size = New System.Drawing.Size(28, 25)
        Me.btnaggmagdest.TabIndex = 166
        Me.btnaggmagdest.TabStop = False
        Me.btnaggmagdest.UseVisualStyleBackColor = True
        '
        'btnaggmag
        '
        Me.btnaggmag.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggmag.Location = New System.Drawing.Point(543, 23)
        Me.btnaggmag.Margin = New System.Windows.Forms.Padding(2, 5, 2, 2)
        Me.btnaggmag.Name = "btnaggmag"
        Me.btnaggmag.Size = New System.Drawing.Size(28, 23)
        Me.btnaggmag.TabIndex = 126
        Me.btnaggmag.TabStop = False
        Me.btnaggmag.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 7
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 36.44315!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.2449!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.16279!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 687.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 233.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.txtgiac, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label12, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.txtcolliscarico, 6, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label15, 6, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label20, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label13, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtrecscarico, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel2, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label25, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.txtlottoscar, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel10, 4, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel8, 5, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label16, 5, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 266)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 17.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1353, 157)
        Me.TableLayoutPanel4.TabIndex = 191
        '
        'txtcolliscarico
        '
        Me.txtcolliscarico.Location = New System.Drawing.Point(1121, 40)
        Me.txtcolliscarico.Name = "txtcolliscarico"
        Me.txtcolliscarico.Size = New System.Drawing.Size(54, 20)
        Me.txtcolliscarico.TabIndex = 189
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(1121, 24)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(26, 13)
        Me.Label15.TabIndex = 188
        Me.Label15.Text = "Colli"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btncercarecscar)
        Me.Panel2.Controls.Add(Me.btnaggrecscar)
        Me.Panel2.Controls.Add(Me.Button8)
        Me.Panel2.Location = New System.Drawing.Point(99, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(91, 26)
        Me.Panel2.TabIndex = 95
        '
        'btncercarecscar
        '
        Me.btncercarecscar.Image = My.Resources.Resources._16bin
        Me.btncercarecscar.Location = New System.Drawing.Point(2, 0)
        Me.btncercarecscar.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercarecscar.Name = "btncercarecscar"
        Me.btncercarecscar.Size = New System.Drawing.Size(28, 25)
        Me.btncercarecscar.TabIndex = 96
        Me.btncercarecscar.TabStop = False
        Me.btncercarecscar.UseVisualStyleBackColor = True
        '
        'btnaggrecscar
        '
        Me.btnaggrecscar.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggrecscar.Location = New System.Drawing.Point(31, 0)
        Me.btnaggrecscar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnaggrecscar.Name = "btnaggrecscar"
        Me.btnaggrecscar.Size = New System.Drawing.Size(28, 25)
        Me.btnaggrecscar.TabIndex = 97
        Me.btnaggrecscar.TabStop = False
        Me.btnaggrecscar.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button8.Location = New System.Drawing.Point(60, 0)
        Me.Button8.Margin = New System.Windows.Forms.Padding(2)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(28, 25)
        Me.Button8.TabIndex = 182
        Me.Button8.TabStop = False
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.btncercalottoscar)
        Me.Panel10.Controls.Add(Me.Button7)
        Me.Panel10.Location = New System.Drawing.Point(363, 40)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(65, 28)
        Me.Panel10.TabIndex = 185
        '
        'btncercalottoscar
        '
        Me.btncercalottoscar.Image = My.Resources.Resources._16bin
        Me.btncercalottoscar.Location = New System.Drawing.Point(2, 0)
        Me.btncercalottoscar.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercalottoscar.Name = "btncercalottoscar"
        Me.btncercalottoscar.Size = New System.Drawing.Size(28, 25)
        Me.btncercalottoscar.TabIndex = 157
        Me.btncercalottoscar.TabStop = False
        Me.btncercalottoscar.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button7.Location = New System.Drawing.Point(32, 0)
        Me.Button7.Margin = New System.Windows.Forms.Padding(2)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(28, 25)
        Me.Button7.TabIndex = 181
        Me.Button7.TabStop = False
        Me.Button7.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 10
        Me.TableLayoutPanel4.SetColumnSpan(Me.TableLayoutPanel5, 6)
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 42.47282!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 19.70343!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.41158!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.41217!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.Controls.Add(Me.Panel22, 8, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.cmbartscarico, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtannatascarico, 3, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label1, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtvarietascarico, 2, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel11, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label29, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel12, 4, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label6, 5, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.txtvariantescarico, 5, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel23, 6, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.txtqtascarico, 7, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Label26, 7, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.picscarico, 9, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 78)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(1112, 76)
        Me.TableLayoutPanel5.TabIndex = 186
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.LinkLabel9)
        Me.Panel22.Controls.Add(Me.LinkLabel10)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel22.Location = New System.Drawing.Point(815, 29)
        Me.Panel22.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(28, 44)
        Me.Panel22.TabIndex = 180
        '
        'LinkLabel9
        '
        Me.LinkLabel9.AutoSize = True
        Me.LinkLabel9.Location = New System.Drawing.Point(1, 5)
        Me.LinkLabel9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(23, 13)
        Me.LinkLabel9.TabIndex = 189
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "Kg."
        '
        'LinkLabel10
        '
        Me.LinkLabel10.AutoSize = True
        Me.LinkLabel10.Location = New System.Drawing.Point(30, 7)
        Me.LinkLabel10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LinkLabel10.Name = "LinkLabel10"
        Me.LinkLabel10.Size = New System.Drawing.Size(19, 13)
        Me.LinkLabel10.TabIndex = 188
        Me.LinkLabel10.TabStop = True
        Me.LinkLabel10.Text = "Lt."
        Me.LinkLabel10.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(103, 17)
        Me.Panel3.TabIndex = 196
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(3, 0)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(47, 13)
        Me.Label18.TabIndex = 133
        Me.Label18.Text = "Prodotto"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbartscarico
        '
        Me.cmbartscarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbartscarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbartscarico.Location = New System.Drawing.Point(2, 29)
        Me.cmbartscarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.cmbartscarico.Multiline = True
        Me.cmbartscarico.Name = "cmbartscarico"
        Me.cmbartscarico.ReadOnly = True
        Me.cmbartscarico.Size = New System.Drawing.Size(222, 45)
        Me.cmbartscarico.TabIndex = 10
        '
        'txtannatascarico
        '
        Me.txtannatascarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtannatascarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtannatascarico.Location = New System.Drawing.Point(401, 29)
        Me.txtannatascarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtannatascarico.Name = "txtannatascarico"
        Me.txtannatascarico.ReadOnly = True
        Me.txtannatascarico.Size = New System.Drawing.Size(67, 20)
        Me.txtannatascarico.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(401, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "Annata"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtvarietascarico
        '
        Me.txtvarietascarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtvarietascarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtvarietascarico.Enabled = False
        Me.txtvarietascarico.Location = New System.Drawing.Point(296, 29)
        Me.txtvarietascarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtvarietascarico.Name = "txtvarietascarico"
        Me.txtvarietascarico.ReadOnly = True
        Me.txtvarietascarico.Size = New System.Drawing.Size(101, 20)
        Me.txtvarietascarico.TabIndex = 11
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.btnaggprodscar)
        Me.Panel11.Controls.Add(Me.btncercaartscarico)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel11.Location = New System.Drawing.Point(229, 26)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(62, 47)
        Me.Panel11.TabIndex = 100
        '
        'btnaggprodscar
        '
        Me.btnaggprodscar.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggprodscar.Location = New System.Drawing.Point(33, 2)
        Me.btnaggprodscar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnaggprodscar.Name = "btnaggprodscar"
        Me.btnaggprodscar.Size = New System.Drawing.Size(28, 25)
        Me.btnaggprodscar.TabIndex = 102
        Me.btnaggprodscar.TabStop = False
        Me.btnaggprodscar.UseVisualStyleBackColor = True
        '
        'btncercaartscarico
        '
        Me.btncercaartscarico.Image = My.Resources.Resources._16bin
        Me.btncercaartscarico.Location = New System.Drawing.Point(2, 2)
        Me.btncercaartscarico.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercaartscarico.Name = "btncercaartscarico"
        Me.btncercaartscarico.Size = New System.Drawing.Size(28, 25)
        Me.btncercaartscarico.TabIndex = 101
        Me.btncercaartscarico.TabStop = False
        Me.btncercaartscarico.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(296, 5)
        Me.Label29.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(50, 13)
        Me.Label29.TabIndex = 179
        Me.Label29.Text = "Tipologia"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.btnannullannata)
        Me.Panel12.Controls.Add(Me.btnannatt)
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel12.Location = New System.Drawing.Point(473, 26)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(60, 47)
        Me.Panel12.TabIndex = 180
        '
        'btnannullannata
        '
        Me.btnannullannata.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullannata.Location = New System.Drawing.Point(31, 1)
        Me.btnannullannata.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannullannata.Name = "btnannullannata"
        Me.btnannullannata.Size = New System.Drawing.Size(28, 25)
        Me.btnannullannata.TabIndex = 121
        Me.btnannullannata.TabStop = False
        Me.btnannullannata.UseVisualStyleBackColor = True
        '
        'btnannatt
        '
        Me.btnannatt.Image = My.Resources.Resources.if_39_Calendar_106206
        Me.btnannatt.Location = New System.Drawing.Point(2, 1)
        Me.btnannatt.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannatt.Name = "btnannatt"
        Me.btnannatt.Size = New System.Drawing.Size(28, 25)
        Me.btnannatt.TabIndex = 120
        Me.btnannatt.TabStop = False
        Me.btnannatt.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(539, 5)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 197
        Me.Label6.Text = "Variante"
        '
        'txtvariantescarico
        '
        Me.txtvariantescarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtvariantescarico.Location = New System.Drawing.Point(539, 29)
        Me.txtvariantescarico.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtvariantescarico.Name = "txtvariantescarico"
        Me.txtvariantescarico.ReadOnly = True
        Me.txtvariantescarico.Size = New System.Drawing.Size(124, 20)
        Me.txtvariantescarico.TabIndex = 198
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.btnvariantescarico)
        Me.Panel23.Controls.Add(Me.btnannullavariantescarico)
        Me.Panel23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel23.Location = New System.Drawing.Point(669, 26)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(63, 47)
        Me.Panel23.TabIndex = 199
        '
        'btnvariantescarico
        '
        Me.btnvariantescarico.Image = My.Resources.Resources._16bin
        Me.btnvariantescarico.Location = New System.Drawing.Point(2, 3)
        Me.btnvariantescarico.Margin = New System.Windows.Forms.Padding(2)
        Me.btnvariantescarico.Name = "btnvariantescarico"
        Me.btnvariantescarico.Size = New System.Drawing.Size(28, 25)
        Me.btnvariantescarico.TabIndex = 182
        Me.btnvariantescarico.TabStop = False
        Me.btnvariantescarico.UseVisualStyleBackColor = True
        '
        'btnannullavariantescarico
        '
        Me.btnannullavariantescarico.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullavariantescarico.Location = New System.Drawing.Point(32, 3)
        Me.btnannullavariantescarico.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannullavariantescarico.Name = "btnannullavariantescarico"
        Me.btnannullavariantescarico.Size = New System.Drawing.Size(28, 25)
        Me.btnannullavariantescarico.TabIndex = 183
        Me.btnannullavariantescarico.TabStop = False
        Me.btnannullavariantescarico.UseVisualStyleBackColor = True
        '
        'txtqtascarico
        '
        Me.txtqtascarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtqtascarico.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtqtascarico.Location = New System.Drawing.Point(737, 29)
        Me.txtqtascarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtqtascarico.Name = "txtqtascarico"
        Me.txtqtascarico.Size = New System.Drawing.Size(73, 21)
        Me.txtqtascarico.TabIndex = 13
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(737, 5)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(24, 13)
        Me.Label26.TabIndex = 159
        Me.Label26.Text = "Qtà"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picscarico
        '
        Me.picscarico.Image = My.Resources.Resources.if_checkmark_421871
        Me.picscarico.Location = New System.Drawing.Point(848, 25)
        Me.picscarico.Margin = New System.Windows.Forms.Padding(2)
        Me.picscarico.Name = "picscarico"
        Me.picscarico.Size = New System.Drawing.Size(260, 49)
        Me.picscarico.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picscarico.TabIndex = 170
        Me.picscarico.TabStop = False
        Me.picscarico.Visible = False
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.Controls.Add(Me.Panel14, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.txtimballoscar, 0, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(434, 40)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(681, 32)
        Me.TableLayoutPanel8.TabIndex = 187
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Button3)
        Me.Panel14.Controls.Add(Me.Button6)
        Me.Panel14.Location = New System.Drawing.Point(613, 1)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(65, 26)
        Me.Panel14.TabIndex = 186
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources._16bin
        Me.Button3.Location = New System.Drawing.Point(2, 0)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(28, 25)
        Me.Button3.TabIndex = 157
        Me.Button3.TabStop = False
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button6.Location = New System.Drawing.Point(32, 0)
        Me.Button6.Margin = New System.Windows.Forms.Padding(2)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(28, 25)
        Me.Button6.TabIndex = 181
        Me.Button6.TabStop = False
        Me.Button6.UseVisualStyleBackColor = True
        '
        'txtimballoscar
        '
        Me.txtimballoscar.ContextMenuStrip = Me.ContextMenuStrip4
        Me.txtimballoscar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtimballoscar.Location = New System.Drawing.Point(3, 4)
        Me.txtimballoscar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.txtimballoscar.Name = "txtimballoscar"
        Me.txtimballoscar.ReadOnly = True
        Me.txtimballoscar.Size = New System.Drawing.Size(604, 20)
        Me.txtimballoscar.TabIndex = 187
        '
        'ContextMenuStrip4
        '
        Me.ContextMenuStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsinfoimballoscarico})
        Me.ContextMenuStrip4.Name = "ContextMenuStrip4"
        Me.ContextMenuStrip4.Size = New System.Drawing.Size(139, 26)
        '
        'tlsinfoimballoscarico
        '
        Me.tlsinfoimballoscarico.Name = "tlsinfoimballoscarico"
        Me.tlsinfoimballoscarico.Size = New System.Drawing.Size(138, 22)
        Me.tlsinfoimballoscarico.Text = "Info Imballo"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Location = New System.Drawing.Point(434, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(681, 17)
        Me.Label16.TabIndex = 188
        Me.Label16.Text = "Imballo"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 8
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.85452!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.85147!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 39.29973!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 29.99428!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 241.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel7, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.txtdisp, 2, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label22, 2, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtgiaccarico, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Label8, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtreccarico, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel13, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label24, 3, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.chksucampo, 4, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.txtlottocar, 3, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label23, 5, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Panel19, 6, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.txtimbcar, 5, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Label41, 7, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.txtcollicarico, 7, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.chkaggimb, 7, 3)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(0, 423)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 4
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(1353, 164)
        Me.TableLayoutPanel6.TabIndex = 192
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 10
        Me.TableLayoutPanel6.SetColumnSpan(Me.TableLayoutPanel7, 7)
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.94593!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.55689!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.50993!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.90728!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel7.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.cmbartcarico, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel15, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label19, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txtvarietacarico, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label14, 3, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txtannatacarico, 3, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel16, 4, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label7, 5, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txtvariantecarico, 5, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel24, 6, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Label27, 7, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.txtqtacarico, 7, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.Panel17, 8, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.piccarico, 9, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(3, 77)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(1104, 84)
        Me.TableLayoutPanel7.TabIndex = 194
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(86, 17)
        Me.Panel1.TabIndex = 195
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.btncercaartcarico)
        Me.Panel15.Controls.Add(Me.btnlistaartcarico)
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel15.Location = New System.Drawing.Point(223, 26)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(56, 55)
        Me.Panel15.TabIndex = 134
        '
        'btncercaartcarico
        '
        Me.btncercaartcarico.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btncercaartcarico.Location = New System.Drawing.Point(28, 0)
        Me.btncercaartcarico.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercaartcarico.Name = "btncercaartcarico"
        Me.btncercaartcarico.Size = New System.Drawing.Size(28, 25)
        Me.btncercaartcarico.TabIndex = 136
        Me.btncercaartcarico.TabStop = False
        Me.btncercaartcarico.UseVisualStyleBackColor = True
        '
        'btnlistaartcarico
        '
        Me.btnlistaartcarico.Image = My.Resources.Resources._16bin
        Me.btnlistaartcarico.Location = New System.Drawing.Point(0, 0)
        Me.btnlistaartcarico.Margin = New System.Windows.Forms.Padding(2)
        Me.btnlistaartcarico.Name = "btnlistaartcarico"
        Me.btnlistaartcarico.Size = New System.Drawing.Size(28, 25)
        Me.btnlistaartcarico.TabIndex = 135
        Me.btnlistaartcarico.TabStop = False
        Me.btnlistaartcarico.UseVisualStyleBackColor = True
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.btnannacaricocar)
        Me.Panel16.Controls.Add(Me.btnannullanncar)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel16.Location = New System.Drawing.Point(526, 26)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(61, 55)
        Me.Panel16.TabIndex = 178
        '
        'btnannacaricocar
        '
        Me.btnannacaricocar.Image = My.Resources.Resources.if_39_Calendar_106206
        Me.btnannacaricocar.Location = New System.Drawing.Point(2, 0)
        Me.btnannacaricocar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannacaricocar.Name = "btnannacaricocar"
        Me.btnannacaricocar.Size = New System.Drawing.Size(28, 25)
        Me.btnannacaricocar.TabIndex = 144
        Me.btnannacaricocar.TabStop = False
        Me.btnannacaricocar.UseVisualStyleBackColor = True
        '
        'btnannullanncar
        '
        Me.btnannullanncar.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullanncar.Location = New System.Drawing.Point(31, 0)
        Me.btnannullanncar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannullanncar.Name = "btnannullanncar"
        Me.btnannullanncar.Size = New System.Drawing.Size(28, 25)
        Me.btnannullanncar.TabIndex = 145
        Me.btnannullanncar.TabStop = False
        Me.btnannullanncar.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(593, 5)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 196
        Me.Label7.Text = "Variante"
        '
        'txtvariantecarico
        '
        Me.txtvariantecarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtvariantecarico.Location = New System.Drawing.Point(593, 29)
        Me.txtvariantecarico.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtvariantecarico.Name = "txtvariantecarico"
        Me.txtvariantecarico.ReadOnly = True
        Me.txtvariantecarico.Size = New System.Drawing.Size(68, 20)
        Me.txtvariantecarico.TabIndex = 197
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.btnvariantecarico)
        Me.Panel24.Controls.Add(Me.btnallullavariantecarico)
        Me.Panel24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel24.Location = New System.Drawing.Point(667, 26)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(58, 55)
        Me.Panel24.TabIndex = 198
        '
        'btnvariantecarico
        '
        Me.btnvariantecarico.Image = My.Resources.Resources._16bin
        Me.btnvariantecarico.Location = New System.Drawing.Point(0, 1)
        Me.btnvariantecarico.Margin = New System.Windows.Forms.Padding(2)
        Me.btnvariantecarico.Name = "btnvariantecarico"
        Me.btnvariantecarico.Size = New System.Drawing.Size(28, 25)
        Me.btnvariantecarico.TabIndex = 184
        Me.btnvariantecarico.TabStop = False
        Me.btnvariantecarico.UseVisualStyleBackColor = True
        '
        'btnallullavariantecarico
        '
        Me.btnallullavariantecarico.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnallullavariantecarico.Location = New System.Drawing.Point(29, 1)
        Me.btnallullavariantecarico.Margin = New System.Windows.Forms.Padding(2)
        Me.btnallullavariantecarico.Name = "btnallullavariantecarico"
        Me.btnallullavariantecarico.Size = New System.Drawing.Size(28, 25)
        Me.btnallullavariantecarico.TabIndex = 185
        Me.btnallullavariantecarico.TabStop = False
        Me.btnallullavariantecarico.UseVisualStyleBackColor = True
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.LinkLabel6)
        Me.Panel17.Controls.Add(Me.LinkLabel5)
        Me.Panel17.Location = New System.Drawing.Point(780, 29)
        Me.Panel17.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(28, 22)
        Me.Panel17.TabIndex = 179
        '
        'piccarico
        '
        Me.piccarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.piccarico.Image = My.Resources.Resources.if_checkmark_421871
        Me.piccarico.Location = New System.Drawing.Point(813, 25)
        Me.piccarico.Margin = New System.Windows.Forms.Padding(2)
        Me.piccarico.Name = "piccarico"
        Me.piccarico.Size = New System.Drawing.Size(289, 57)
        Me.piccarico.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.piccarico.TabIndex = 171
        Me.piccarico.TabStop = False
        Me.piccarico.Visible = False
        '
        'txtgiaccarico
        '
        Me.txtgiaccarico.Location = New System.Drawing.Point(118, 23)
        Me.txtgiaccarico.Name = "txtgiaccarico"
        Me.txtgiaccarico.Size = New System.Drawing.Size(87, 20)
        Me.txtgiaccarico.TabIndex = 195
        Me.txtgiaccarico.Visible = False
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.btncrcreccar)
        Me.Panel13.Controls.Add(Me.brnaggreccarico)
        Me.Panel13.Controls.Add(Me.Button9)
        Me.Panel13.Location = New System.Drawing.Point(118, 44)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(90, 27)
        Me.Panel13.TabIndex = 132
        '
        'btncrcreccar
        '
        Me.btncrcreccar.Image = My.Resources.Resources._16bin
        Me.btncrcreccar.Location = New System.Drawing.Point(2, 0)
        Me.btncrcreccar.Margin = New System.Windows.Forms.Padding(2)
        Me.btncrcreccar.Name = "btncrcreccar"
        Me.btncrcreccar.Size = New System.Drawing.Size(28, 25)
        Me.btncrcreccar.TabIndex = 129
        Me.btncrcreccar.TabStop = False
        Me.btncrcreccar.UseVisualStyleBackColor = True
        '
        'brnaggreccarico
        '
        Me.brnaggreccarico.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.brnaggreccarico.Location = New System.Drawing.Point(31, 0)
        Me.brnaggreccarico.Margin = New System.Windows.Forms.Padding(2)
        Me.brnaggreccarico.Name = "brnaggreccarico"
        Me.brnaggreccarico.Size = New System.Drawing.Size(28, 25)
        Me.brnaggreccarico.TabIndex = 130
        Me.brnaggreccarico.TabStop = False
        Me.brnaggreccarico.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button9.Location = New System.Drawing.Point(60, 0)
        Me.Button9.Margin = New System.Windows.Forms.Padding(2)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(28, 25)
        Me.Button9.TabIndex = 183
        Me.Button9.TabStop = False
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.TableLayoutPanel6.SetColumnSpan(Me.Label23, 2)
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Location = New System.Drawing.Point(791, 20)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(316, 21)
        Me.Label23.TabIndex = 195
        Me.Label23.Text = "Imballo"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.Button10)
        Me.Panel19.Controls.Add(Me.Button11)
        Me.Panel19.Location = New System.Drawing.Point(1042, 44)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(65, 26)
        Me.Panel19.TabIndex = 196
        '
        'Button10
        '
        Me.Button10.Image = My.Resources.Resources._16bin
        Me.Button10.Location = New System.Drawing.Point(2, 0)
        Me.Button10.Margin = New System.Windows.Forms.Padding(2)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(28, 25)
        Me.Button10.TabIndex = 157
        Me.Button10.TabStop = False
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button11.Location = New System.Drawing.Point(32, 0)
        Me.Button11.Margin = New System.Windows.Forms.Padding(2)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(28, 25)
        Me.Button11.TabIndex = 181
        Me.Button11.TabStop = False
        Me.Button11.UseVisualStyleBackColor = True
        '
        'txtimbcar
        '
        Me.txtimbcar.ContextMenuStrip = Me.ContextMenuStrip3
        Me.txtimbcar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtimbcar.Location = New System.Drawing.Point(791, 47)
        Me.txtimbcar.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtimbcar.Name = "txtimbcar"
        Me.txtimbcar.ReadOnly = True
        Me.txtimbcar.Size = New System.Drawing.Size(245, 20)
        Me.txtimbcar.TabIndex = 197
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsinfoimballocarico})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip3"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(139, 26)
        '
        'tlsinfoimballocarico
        '
        Me.tlsinfoimballocarico.Name = "tlsinfoimballocarico"
        Me.tlsinfoimballocarico.Size = New System.Drawing.Size(138, 22)
        Me.tlsinfoimballocarico.Text = "Info Imballo"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(1113, 24)
        Me.Label41.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(26, 13)
        Me.Label41.TabIndex = 198
        Me.Label41.Text = "Colli"
        '
        'txtcollicarico
        '
        Me.txtcollicarico.Location = New System.Drawing.Point(1113, 47)
        Me.txtcollicarico.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtcollicarico.Name = "txtcollicarico"
        Me.txtcollicarico.Size = New System.Drawing.Size(60, 20)
        Me.txtcollicarico.TabIndex = 199
        '
        'chkaggimb
        '
        Me.chkaggimb.AutoSize = True
        Me.chkaggimb.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkaggimb.Location = New System.Drawing.Point(1113, 77)
        Me.chkaggimb.Name = "chkaggimb"
        Me.chkaggimb.Size = New System.Drawing.Size(73, 16)
        Me.chkaggimb.TabIndex = 200
        Me.chkaggimb.Text = "Agg. Imballi"
        Me.chkaggimb.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(146, 5)
        Me.Label37.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(62, 13)
        Me.Label37.TabIndex = 194
        Me.Label37.Text = "Annotazioni"
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 3
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 31.13855!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 68.86145!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 891.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.txtnote, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Label37, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel10, 2, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Panel18, 0, 1)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(0, 587)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 3
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 9.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(1353, 111)
        Me.TableLayoutPanel9.TabIndex = 194
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 6
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 76.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Label43, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txtdatacert, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txtnumcert, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Button1, 5, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label44, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label45, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txtcoldal, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.txtcolal, 3, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.LinkLabel11, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label42, 4, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.txtcapconf, 4, 1)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(464, 21)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(764, 59)
        Me.TableLayoutPanel10.TabIndex = 195
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(82, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(69, 13)
        Me.Label43.TabIndex = 1
        Me.Label43.Text = "Numero Cert."
        '
        'txtdatacert
        '
        Me.txtdatacert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdatacert.Location = New System.Drawing.Point(3, 16)
        Me.txtdatacert.Mask = "00/00/0000"
        Me.txtdatacert.Name = "txtdatacert"
        Me.txtdatacert.Size = New System.Drawing.Size(73, 20)
        Me.txtdatacert.TabIndex = 2
        Me.txtdatacert.ValidatingType = GetType(Date)
        '
        'txtnumcert
        '
        Me.txtnumcert.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnumcert.Location = New System.Drawing.Point(82, 16)
        Me.txtnumcert.MaxLength = 10
        Me.txtnumcert.Name = "txtnumcert"
        Me.txtnumcert.Size = New System.Drawing.Size(70, 20)
        Me.txtnumcert.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.salva
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(675, 15)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 42)
        Me.Button1.TabIndex = 20
        Me.Button1.TabStop = False
        Me.Button1.Text = "Salva"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(158, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(60, 13)
        Me.Label44.TabIndex = 4
        Me.Label44.Text = "Collarini dal"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(229, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(54, 13)
        Me.Label45.TabIndex = 5
        Me.Label45.Text = "Collarini al"
        '
        'txtcoldal
        '
        Me.txtcoldal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcoldal.Location = New System.Drawing.Point(158, 16)
        Me.txtcoldal.MaxLength = 10
        Me.txtcoldal.Name = "txtcoldal"
        Me.txtcoldal.Size = New System.Drawing.Size(65, 20)
        Me.txtcoldal.TabIndex = 6
        '
        'txtcolal
        '
        Me.txtcolal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcolal.Location = New System.Drawing.Point(229, 16)
        Me.txtcolal.MaxLength = 10
        Me.txtcolal.Name = "txtcolal"
        Me.txtcolal.Size = New System.Drawing.Size(61, 20)
        Me.txtcolal.TabIndex = 7
        '
        'LinkLabel11
        '
        Me.LinkLabel11.AutoSize = True
        Me.LinkLabel11.Location = New System.Drawing.Point(3, 0)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(55, 13)
        Me.LinkLabel11.TabIndex = 8
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "Data Cert."
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(296, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(62, 13)
        Me.Label42.TabIndex = 9
        Me.Label42.Text = "Cap. Confz."
        '
        'txtcapconf
        '
        Me.txtcapconf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcapconf.Location = New System.Drawing.Point(296, 16)
        Me.txtcapconf.Name = "txtcapconf"
        Me.txtcapconf.Size = New System.Drawing.Size(66, 20)
        Me.txtcapconf.TabIndex = 10
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.Label31)
        Me.Panel18.Controls.Add(Me.Label32)
        Me.Panel18.Controls.Add(Me.Label9)
        Me.Panel18.Controls.Add(Me.Label33)
        Me.Panel18.Controls.Add(Me.TextBox6)
        Me.Panel18.Controls.Add(Me.TextBox7)
        Me.Panel18.Controls.Add(Me.TextBox8)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.Location = New System.Drawing.Point(3, 21)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(137, 59)
        Me.Panel18.TabIndex = 196
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(5, 5)
        Me.Label31.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(118, 13)
        Me.Label31.TabIndex = 167
        Me.Label31.Text = "Per cercare premere F1"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(5, 39)
        Me.Label32.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(132, 13)
        Me.Label32.TabIndex = 168
        Me.Label32.Text = "Per salvare premere Ctrl+S"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(279, 24)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 186
        Me.Label9.Text = "N.Op."
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(4, 24)
        Me.Label33.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(142, 13)
        Me.Label33.TabIndex = 169
        Me.Label33.Text = "Per duplicare premere Ctrl+D"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox6.Enabled = False
        Me.TextBox6.Location = New System.Drawing.Point(263, 42)
        Me.TextBox6.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(46, 20)
        Me.TextBox6.TabIndex = 172
        Me.TextBox6.Visible = False
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox7.Enabled = False
        Me.TextBox7.Location = New System.Drawing.Point(313, 2)
        Me.TextBox7.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Size = New System.Drawing.Size(42, 20)
        Me.TextBox7.TabIndex = 173
        Me.TextBox7.Visible = False
        '
        'TextBox8
        '
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.Location = New System.Drawing.Point(313, 26)
        Me.TextBox8.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(40, 21)
        Me.TextBox8.TabIndex = 104
        Me.TextBox8.Visible = False
        '
        'cmbumscarico
        '
        Me.cmbumscarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbumscarico.Enabled = False
        Me.cmbumscarico.Location = New System.Drawing.Point(636, 358)
        Me.cmbumscarico.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbumscarico.Name = "cmbumscarico"
        Me.cmbumscarico.ReadOnly = True
        Me.cmbumscarico.Size = New System.Drawing.Size(23, 20)
        Me.cmbumscarico.TabIndex = 195
        Me.cmbumscarico.Visible = False
        '
        'cmbumcarico
        '
        Me.cmbumcarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbumcarico.Enabled = False
        Me.cmbumcarico.Location = New System.Drawing.Point(617, 372)
        Me.cmbumcarico.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbumcarico.Name = "cmbumcarico"
        Me.cmbumcarico.ReadOnly = True
        Me.cmbumcarico.Size = New System.Drawing.Size(42, 20)
        Me.cmbumcarico.TabIndex = 196
        Me.cmbumcarico.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(644, 366)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(23, 20)
        Me.TextBox1.TabIndex = 197
        Me.TextBox1.Visible = False
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox5.Enabled = False
        Me.TextBox5.Location = New System.Drawing.Point(625, 380)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(42, 20)
        Me.TextBox5.TabIndex = 198
        Me.TextBox5.Visible = False
        '
        'view_dettagli_movimenti_magazzino
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1370, 742)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.cmbumscarico)
        Me.Controls.Add(Me.cmbumcarico)
        Me.Controls.Add(Me.TableLayoutPanel9)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.TableLayoutPanel6)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "view_dettagli_movimenti_magazzino"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dettagli movimenti magazzino"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip5.ResumeLayout(False)
        Me.ContextMenuStrip6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.dtgrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.dtgridmovimenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dtgriorspsian, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        CType(Me.picscarico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.ContextMenuStrip4.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        CType(Me.piccarico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
