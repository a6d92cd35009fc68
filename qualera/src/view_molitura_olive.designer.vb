Partial Class view_molitura_olive
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_molitura_olive))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.txtnmanno = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbilitaPerModificaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtora = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnum = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbilitaPerModificaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtdtop = New System.Windows.Forms.MaskedTextBox()
        Me.txtresa = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmblinea = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtresasansa = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtresaacqua = New System.Windows.Forms.TextBox()
        Me.lblcaus = New System.Windows.Forms.Label()
        Me.txtprodotti = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.denominazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtamol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtadamol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtaolio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtasans = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qtaaq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkanag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dtgridbins = New qualera.custom_grid()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fksoggetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.soggetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.txtacqua = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtolio = New System.Windows.Forms.TextBox()
        Me.txtsansa = New System.Windows.Forms.TextBox()
        Me.txtqtasansa = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtqtaacqua = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtrese = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtrec = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip5 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tlsgeneralottorec = New System.Windows.Forms.ToolStripMenuItem()
        Me.AssegnaLottoManualeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.txtqtaolio = New System.Windows.Forms.TextBox()
        Me.txtqtaolive = New System.Windows.Forms.TextBox()
        Me.txtdisprec = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtannatacar = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtcostomolitura = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtsoggetto = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.txtidanaga = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtora1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtqtaolive1 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtqtaolio1 = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btnfiltra = New System.Windows.Forms.Button()
        Me.cmblistamagazzini = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnannullannata = New System.Windows.Forms.Button()
        Me.btncercatipodoc = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.dtgridbins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.ContextMenuStrip5.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 17
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.132245!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.128852!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.53398!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.980582!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.52427!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.826257!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.440915!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.248241!))
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel3, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnmanno, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label23, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtora, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnum, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdtop, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtresa, 12, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 11, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmblinea, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label21, 13, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtresasansa, 14, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label22, 15, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtresaacqua, 16, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblcaus, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(765, 68)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(164, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.LinkLabel3.Size = New System.Drawing.Size(30, 18)
        Me.LinkLabel3.TabIndex = 201
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Data"
        '
        'txtnmanno
        '
        Me.txtnmanno.ContextMenuStrip = Me.ContextMenuStrip2
        Me.txtnmanno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnmanno.Location = New System.Drawing.Point(56, 6)
        Me.txtnmanno.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtnmanno.Name = "txtnmanno"
        Me.txtnmanno.ReadOnly = True
        Me.txtnmanno.Size = New System.Drawing.Size(23, 20)
        Me.txtnmanno.TabIndex = 206
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbilitaPerModificaToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(179, 26)
        '
        'AbilitaPerModificaToolStripMenuItem1
        '
        Me.AbilitaPerModificaToolStripMenuItem1.Name = "AbilitaPerModificaToolStripMenuItem1"
        Me.AbilitaPerModificaToolStripMenuItem1.Size = New System.Drawing.Size(178, 22)
        Me.AbilitaPerModificaToolStripMenuItem1.Text = "Abilita per modifica"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Location = New System.Drawing.Point(3, 9)
        Me.Label23.Margin = New System.Windows.Forms.Padding(3, 9, 3, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(47, 24)
        Me.Label23.TabIndex = 206
        Me.Label23.Text = "N.°Anno"
        '
        'txtora
        '
        Me.txtora.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtora.Location = New System.Drawing.Point(294, 6)
        Me.txtora.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtora.Mask = "00:00"
        Me.txtora.Name = "txtora"
        Me.txtora.Size = New System.Drawing.Size(31, 20)
        Me.txtora.TabIndex = 7
        Me.txtora.ValidatingType = GetType(Date)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(264, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(24, 33)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Ora"
        '
        'txtnum
        '
        Me.txtnum.ContextMenuStrip = Me.ContextMenuStrip1
        Me.txtnum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnum.Location = New System.Drawing.Point(135, 6)
        Me.txtnum.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtnum.Name = "txtnum"
        Me.txtnum.ReadOnly = True
        Me.txtnum.Size = New System.Drawing.Size(23, 20)
        Me.txtnum.TabIndex = 8
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AbilitaPerModificaToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(179, 26)
        '
        'AbilitaPerModificaToolStripMenuItem
        '
        Me.AbilitaPerModificaToolStripMenuItem.Name = "AbilitaPerModificaToolStripMenuItem"
        Me.AbilitaPerModificaToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.AbilitaPerModificaToolStripMenuItem.Text = "Abilita per modifica"
        '
        'txtdtop
        '
        Me.txtdtop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdtop.Location = New System.Drawing.Point(200, 6)
        Me.txtdtop.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtdtop.Mask = "00/00/0000"
        Me.txtdtop.Name = "txtdtop"
        Me.txtdtop.Size = New System.Drawing.Size(58, 20)
        Me.txtdtop.TabIndex = 6
        Me.txtdtop.ValidatingType = GetType(Date)
        '
        'txtresa
        '
        Me.txtresa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtresa.Location = New System.Drawing.Point(544, 6)
        Me.txtresa.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtresa.Name = "txtresa"
        Me.txtresa.Size = New System.Drawing.Size(34, 20)
        Me.txtresa.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(85, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(44, 33)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Numero"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(505, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 33)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "%Olio"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(331, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(33, 33)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Linea"
        '
        'cmblinea
        '
        Me.cmblinea.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmblinea.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblinea.FormattingEnabled = True
        Me.cmblinea.Items.AddRange(New Object() {"LINEA 2 FASI", "LINEA 3 FASI"})
        Me.cmblinea.Location = New System.Drawing.Point(370, 6)
        Me.cmblinea.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.cmblinea.Name = "cmblinea"
        Me.cmblinea.Size = New System.Drawing.Size(129, 21)
        Me.cmblinea.TabIndex = 12
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Location = New System.Drawing.Point(584, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 33)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "%Sansa"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtresasansa
        '
        Me.txtresasansa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtresasansa.Location = New System.Drawing.Point(635, 6)
        Me.txtresasansa.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtresasansa.Name = "txtresasansa"
        Me.txtresasansa.Size = New System.Drawing.Size(33, 20)
        Me.txtresasansa.TabIndex = 23
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label22.Location = New System.Drawing.Point(674, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(46, 33)
        Me.Label22.TabIndex = 24
        Me.Label22.Text = "%Acqua"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtresaacqua
        '
        Me.txtresaacqua.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtresaacqua.Location = New System.Drawing.Point(726, 6)
        Me.txtresaacqua.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtresaacqua.Name = "txtresaacqua"
        Me.txtresaacqua.Size = New System.Drawing.Size(36, 20)
        Me.txtresaacqua.TabIndex = 25
        '
        'lblcaus
        '
        Me.lblcaus.AutoSize = True
        Me.lblcaus.BackColor = System.Drawing.Color.Black
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblcaus, 17)
        Me.lblcaus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcaus.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcaus.ForeColor = System.Drawing.Color.White
        Me.lblcaus.Location = New System.Drawing.Point(3, 33)
        Me.lblcaus.Name = "lblcaus"
        Me.lblcaus.Size = New System.Drawing.Size(759, 35)
        Me.lblcaus.TabIndex = 207
        Me.lblcaus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtprodotti
        '
        Me.txtprodotti.Location = New System.Drawing.Point(12, 360)
        Me.txtprodotti.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtprodotti.Name = "txtprodotti"
        Me.txtprodotti.ReadOnly = True
        Me.txtprodotti.Size = New System.Drawing.Size(168, 20)
        Me.txtprodotti.TabIndex = 14
        Me.txtprodotti.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Panel3, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip1, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 68)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(765, 261)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dtgrid)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(759, 200)
        Me.Panel3.TabIndex = 211
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.sel, Me.codice, Me.data, Me.pes, Me.denominazione, Me.qta, Me.qtamol, Me.qtadamol, Me.qtaolio, Me.qtasans, Me.Qtaaq, Me.anno, Me.fkanag})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle8
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgrid.Location = New System.Drawing.Point(0, 89)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(759, 111)
        Me.dtgrid.TabIndex = 19
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'sel
        '
        Me.sel.FillWeight = 20.0!
        Me.sel.HeaderText = ""
        Me.sel.Name = "sel"
        '
        'codice
        '
        Me.codice.FillWeight = 40.0!
        Me.codice.HeaderText = "N.Op."
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'data
        '
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle9.Format = "g"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.data.DefaultCellStyle = DataGridViewCellStyle9
        Me.data.FillWeight = 60.0!
        Me.data.HeaderText = "Data Ing."
        Me.data.Name = "data"
        '
        'pes
        '
        Me.pes.FillWeight = 30.0!
        Me.pes.HeaderText = "Pesata"
        Me.pes.Name = "pes"
        '
        'denominazione
        '
        Me.denominazione.FillWeight = 150.0!
        Me.denominazione.HeaderText = "Denominazione"
        Me.denominazione.Name = "denominazione"
        Me.denominazione.ReadOnly = True
        '
        'qta
        '
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.qta.DefaultCellStyle = DataGridViewCellStyle10
        Me.qta.FillWeight = 60.0!
        Me.qta.HeaderText = "Qtà Olive"
        Me.qta.Name = "qta"
        Me.qta.ReadOnly = True
        '
        'qtamol
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.qtamol.DefaultCellStyle = DataGridViewCellStyle11
        Me.qtamol.FillWeight = 60.0!
        Me.qtamol.HeaderText = "Qtà Molita"
        Me.qtamol.Name = "qtamol"
        Me.qtamol.ReadOnly = True
        Me.qtamol.Visible = False
        '
        'qtadamol
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.qtadamol.DefaultCellStyle = DataGridViewCellStyle3
        Me.qtadamol.FillWeight = 60.0!
        Me.qtadamol.HeaderText = "Da Molire"
        Me.qtadamol.Name = "qtadamol"
        Me.qtadamol.ReadOnly = True
        Me.qtadamol.Visible = False
        '
        'qtaolio
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        Me.qtaolio.DefaultCellStyle = DataGridViewCellStyle4
        Me.qtaolio.FillWeight = 60.0!
        Me.qtaolio.HeaderText = "Qtà Olio"
        Me.qtaolio.Name = "qtaolio"
        Me.qtaolio.ReadOnly = True
        '
        'qtasans
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N0"
        Me.qtasans.DefaultCellStyle = DataGridViewCellStyle5
        Me.qtasans.FillWeight = 60.0!
        Me.qtasans.HeaderText = "Qtà Sansa"
        Me.qtasans.Name = "qtasans"
        Me.qtasans.ReadOnly = True
        '
        'Qtaaq
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N0"
        Me.Qtaaq.DefaultCellStyle = DataGridViewCellStyle6
        Me.Qtaaq.FillWeight = 60.0!
        Me.Qtaaq.HeaderText = "Qtà Acqua"
        Me.Qtaaq.Name = "Qtaaq"
        Me.Qtaaq.ReadOnly = True
        '
        'anno
        '
        Me.anno.HeaderText = "anno"
        Me.anno.Name = "anno"
        Me.anno.Visible = False
        '
        'fkanag
        '
        Me.fkanag.FillWeight = 30.0!
        Me.fkanag.HeaderText = "fkanag"
        Me.fkanag.Name = "fkanag"
        Me.fkanag.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.dtgridbins)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(759, 89)
        Me.Panel4.TabIndex = 20
        Me.Panel4.Visible = False
        '
        'dtgridbins
        '
        Me.dtgridbins.AllowUserToAddRows = False
        Me.dtgridbins.AllowUserToDeleteRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridbins.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dtgridbins.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgridbins.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgridbins.BackgroundColor = System.Drawing.Color.White
        Me.dtgridbins.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgridbins.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.fksoggetto, Me.DataGridViewTextBoxColumn2, Me.soggetto, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridbins.DefaultCellStyle = DataGridViewCellStyle33
        Me.dtgridbins.Dock = System.Windows.Forms.DockStyle.Left
        Me.dtgridbins.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgridbins.Location = New System.Drawing.Point(0, 0)
        Me.dtgridbins.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgridbins.Name = "dtgridbins"
        Me.dtgridbins.ReadOnly = True
        Me.dtgridbins.RowHeadersVisible = False
        Me.dtgridbins.RowTemplate.Height = 24
        Me.dtgridbins.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgridbins.Size = New System.Drawing.Size(328, 89)
        Me.dtgridbins.TabIndex = 21
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "idbins"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'fksoggetto
        '
        Me.fksoggetto.HeaderText = "fksoggetto"
        Me.fksoggetto.Name = "fksoggetto"
        Me.fksoggetto.ReadOnly = True
        Me.fksoggetto.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.FillWeight = 30.0!
        Me.DataGridViewTextBoxColumn2.HeaderText = "Bins"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'soggetto
        '
        Me.soggetto.FillWeight = 60.0!
        Me.soggetto.HeaderText = "Soggetto"
        Me.soggetto.Name = "soggetto"
        Me.soggetto.ReadOnly = True
        Me.soggetto.Visible = False
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle32
        Me.DataGridViewTextBoxColumn3.FillWeight = 10.0!
        Me.DataGridViewTextBoxColumn3.HeaderText = "Qtà"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton4, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator3, Me.ToolStripButton6, Me.ToolStripSeparator4, Me.ToolStripButton7})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 206)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(765, 55)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.nuovo
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(95, 52)
        Me.ToolStripButton5.Text = "Nuovo"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.salva
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(86, 52)
        Me.ToolStripButton1.Text = "Salva"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.elimina
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(98, 52)
        Me.ToolStripButton4.Text = "Elimina"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.cerca
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(89, 52)
        Me.ToolStripButton2.Text = "Cerca"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.modif
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(137, 52)
        Me.ToolStripButton3.Text = "Prova molitura"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.calend
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(116, 52)
        Me.ToolStripButton6.Text = "Ultima Op."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 55)
        Me.ToolStripSeparator4.Visible = False
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.pallet
        Me.ToolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(81, 52)
        Me.ToolStripButton7.Text = "Bins"
        Me.ToolStripButton7.Visible = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 11
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.848485!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.545455!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.93939!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.69697!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.05302!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.867452!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.69661!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.92931!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label19, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button5, 9, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtacqua, 8, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Button4, 6, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtolio, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtsansa, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtqtasansa, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Button3, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtqtaacqua, 7, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label16, 10, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtrese, 10, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 8, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label17, 7, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label18, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label20, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtrec, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Button6, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtqtaolio, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtqtaolive, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.txtdisprec, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label26, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.txtannatacar, 5, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel2, 6, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label27, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.txtcostomolitura, 5, 3)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 329)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 19.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 14.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(765, 113)
        Me.TableLayoutPanel3.TabIndex = 20
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(291, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 13)
        Me.Label19.TabIndex = 194
        Me.Label19.Text = "Qtà Sansa"
        '
        'Button5
        '
        Me.Button5.Image = My.Resources.Resources._16bin
        Me.Button5.Location = New System.Drawing.Point(651, 15)
        Me.Button5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(28, 25)
        Me.Button5.TabIndex = 176
        Me.Button5.UseVisualStyleBackColor = True
        '
        'txtacqua
        '
        Me.txtacqua.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtacqua.Location = New System.Drawing.Point(560, 19)
        Me.txtacqua.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtacqua.Name = "txtacqua"
        Me.txtacqua.ReadOnly = True
        Me.txtacqua.Size = New System.Drawing.Size(85, 20)
        Me.txtacqua.TabIndex = 192
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources._16bin
        Me.Button4.Location = New System.Drawing.Point(461, 15)
        Me.Button4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(28, 25)
        Me.Button4.TabIndex = 175
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Qtà Olive"
        '
        'txtolio
        '
        Me.txtolio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtolio.Location = New System.Drawing.Point(131, 19)
        Me.txtolio.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtolio.Name = "txtolio"
        Me.txtolio.ReadOnly = True
        Me.txtolio.Size = New System.Drawing.Size(120, 20)
        Me.txtolio.TabIndex = 190
        '
        'txtsansa
        '
        Me.txtsansa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsansa.Location = New System.Drawing.Point(355, 19)
        Me.txtsansa.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtsansa.Name = "txtsansa"
        Me.txtsansa.ReadOnly = True
        Me.txtsansa.Size = New System.Drawing.Size(100, 20)
        Me.txtsansa.TabIndex = 191
        '
        'txtqtasansa
        '
        Me.txtqtasansa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtqtasansa.Location = New System.Drawing.Point(291, 19)
        Me.txtqtasansa.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtqtasansa.Name = "txtqtasansa"
        Me.txtqtasansa.ReadOnly = True
        Me.txtqtasansa.Size = New System.Drawing.Size(58, 20)
        Me.txtqtasansa.TabIndex = 27
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources._16bin
        Me.Button3.Location = New System.Drawing.Point(257, 15)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(28, 25)
        Me.Button3.TabIndex = 192
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtqtaacqua
        '
        Me.txtqtaacqua.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtqtaacqua.Location = New System.Drawing.Point(495, 19)
        Me.txtqtaacqua.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtqtaacqua.Name = "txtqtaacqua"
        Me.txtqtaacqua.ReadOnly = True
        Me.txtqtaacqua.Size = New System.Drawing.Size(59, 20)
        Me.txtqtaacqua.TabIndex = 28
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(685, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Totale rese"
        Me.Label16.Visible = False
        '
        'txtrese
        '
        Me.txtrese.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtrese.Location = New System.Drawing.Point(685, 19)
        Me.txtrese.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtrese.Name = "txtrese"
        Me.txtrese.ReadOnly = True
        Me.txtrese.Size = New System.Drawing.Size(77, 20)
        Me.txtrese.TabIndex = 29
        Me.txtrese.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(560, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 13)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Tipo Acqua"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(495, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(58, 13)
        Me.Label17.TabIndex = 193
        Me.Label17.Text = "Qtà Acqua"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(131, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(49, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Tipo Olio"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(68, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(45, 13)
        Me.Label18.TabIndex = 194
        Me.Label18.Text = "Qtà Olio"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(355, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Tipo Sansa"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Location = New System.Drawing.Point(68, 44)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(57, 31)
        Me.Label20.TabIndex = 195
        Me.Label20.Text = "Rec."
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrec
        '
        Me.txtrec.ContextMenuStrip = Me.ContextMenuStrip5
        Me.txtrec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtrec.Location = New System.Drawing.Point(131, 50)
        Me.txtrec.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtrec.Name = "txtrec"
        Me.txtrec.ReadOnly = True
        Me.txtrec.Size = New System.Drawing.Size(120, 20)
        Me.txtrec.TabIndex = 196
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
        'Button6
        '
        Me.Button6.Image = My.Resources.Resources._16bin
        Me.Button6.Location = New System.Drawing.Point(257, 46)
        Me.Button6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(28, 23)
        Me.Button6.TabIndex = 197
        Me.Button6.UseVisualStyleBackColor = True
        '
        'txtqtaolio
        '
        Me.txtqtaolio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtqtaolio.Location = New System.Drawing.Point(68, 19)
        Me.txtqtaolio.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtqtaolio.Name = "txtqtaolio"
        Me.txtqtaolio.Size = New System.Drawing.Size(57, 20)
        Me.txtqtaolio.TabIndex = 26
        '
        'txtqtaolive
        '
        Me.txtqtaolive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtqtaolive.Location = New System.Drawing.Point(3, 19)
        Me.txtqtaolive.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtqtaolive.Name = "txtqtaolive"
        Me.txtqtaolive.ReadOnly = True
        Me.txtqtaolive.Size = New System.Drawing.Size(59, 20)
        Me.txtqtaolive.TabIndex = 31
        '
        'txtdisprec
        '
        Me.txtdisprec.Location = New System.Drawing.Point(131, 78)
        Me.txtdisprec.Name = "txtdisprec"
        Me.txtdisprec.Size = New System.Drawing.Size(62, 20)
        Me.txtdisprec.TabIndex = 198
        Me.txtdisprec.Text = "0"
        Me.txtdisprec.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.Location = New System.Drawing.Point(291, 44)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(58, 31)
        Me.Label26.TabIndex = 199
        Me.Label26.Text = "Annata"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtannatacar
        '
        Me.txtannatacar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtannatacar.Location = New System.Drawing.Point(355, 47)
        Me.txtannatacar.Name = "txtannatacar"
        Me.txtannatacar.ReadOnly = True
        Me.txtannatacar.Size = New System.Drawing.Size(100, 20)
        Me.txtannatacar.TabIndex = 200
        '
        'Panel2
        '
        Me.TableLayoutPanel3.SetColumnSpan(Me.Panel2, 2)
        Me.Panel2.Controls.Add(Me.Button8)
        Me.Panel2.Controls.Add(Me.Button9)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(461, 47)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(93, 25)
        Me.Panel2.TabIndex = 201
        '
        'Button8
        '
        Me.Button8.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button8.Location = New System.Drawing.Point(30, 0)
        Me.Button8.Margin = New System.Windows.Forms.Padding(2)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(28, 25)
        Me.Button8.TabIndex = 195
        Me.Button8.TabStop = False
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Image = My.Resources.Resources._16bin
        Me.Button9.Location = New System.Drawing.Point(2, 0)
        Me.Button9.Margin = New System.Windows.Forms.Padding(2)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(28, 25)
        Me.Button9.TabIndex = 194
        Me.Button9.TabStop = False
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label27.Location = New System.Drawing.Point(296, 75)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(53, 19)
        Me.Label27.TabIndex = 202
        Me.Label27.Text = "Prezzo N."
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcostomolitura
        '
        Me.txtcostomolitura.Location = New System.Drawing.Point(355, 78)
        Me.txtcostomolitura.Name = "txtcostomolitura"
        Me.txtcostomolitura.Size = New System.Drawing.Size(61, 20)
        Me.txtcostomolitura.TabIndex = 203
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 131)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Soggetto"
        '
        'txtsoggetto
        '
        Me.txtsoggetto.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!)
        Me.txtsoggetto.Location = New System.Drawing.Point(14, 150)
        Me.txtsoggetto.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtsoggetto.Multiline = True
        Me.txtsoggetto.Name = "txtsoggetto"
        Me.txtsoggetto.ReadOnly = True
        Me.txtsoggetto.Size = New System.Drawing.Size(168, 80)
        Me.txtsoggetto.TabIndex = 189
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button10)
        Me.Panel1.Controls.Add(Me.txtidanaga)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.txtora1)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.txtqtaolive1)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txtqtaolio1)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.btnfiltra)
        Me.Panel1.Controls.Add(Me.cmblistamagazzini)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txtal)
        Me.Panel1.Controls.Add(Me.txtdal)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.btnannullannata)
        Me.Panel1.Controls.Add(Me.btncercatipodoc)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtsoggetto)
        Me.Panel1.Controls.Add(Me.txtprodotti)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(765, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(271, 442)
        Me.Panel1.TabIndex = 191
        '
        'Button10
        '
        Me.Button10.Image = My.Resources.Resources.REFRES
        Me.Button10.Location = New System.Drawing.Point(213, 146)
        Me.Button10.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(28, 25)
        Me.Button10.TabIndex = 211
        Me.Button10.UseVisualStyleBackColor = True
        '
        'txtidanaga
        '
        Me.txtidanaga.Location = New System.Drawing.Point(12, 148)
        Me.txtidanaga.Name = "txtidanaga"
        Me.txtidanaga.Size = New System.Drawing.Size(20, 20)
        Me.txtidanaga.TabIndex = 210
        Me.txtidanaga.Text = "0"
        Me.txtidanaga.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(106, 55)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(35, 13)
        Me.Label25.TabIndex = 209
        Me.Label25.Text = "Ora al"
        '
        'txtora1
        '
        Me.txtora1.Location = New System.Drawing.Point(149, 52)
        Me.txtora1.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtora1.Mask = "00:00"
        Me.txtora1.Name = "txtora1"
        Me.txtora1.Size = New System.Drawing.Size(33, 20)
        Me.txtora1.TabIndex = 208
        Me.txtora1.ValidatingType = GetType(Date)
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(11, 280)
        Me.Label24.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 13)
        Me.Label24.TabIndex = 207
        Me.Label24.Text = "Qtà olive"
        '
        'txtqtaolive1
        '
        Me.txtqtaolive1.Location = New System.Drawing.Point(14, 299)
        Me.txtqtaolive1.Name = "txtqtaolive1"
        Me.txtqtaolive1.Size = New System.Drawing.Size(107, 20)
        Me.txtqtaolive1.TabIndex = 206
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 239)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 13)
        Me.Label15.TabIndex = 205
        Me.Label15.Text = "Qtà olio"
        '
        'txtqtaolio1
        '
        Me.txtqtaolio1.Location = New System.Drawing.Point(14, 258)
        Me.txtqtaolio1.Name = "txtqtaolio1"
        Me.txtqtaolio1.Size = New System.Drawing.Size(107, 20)
        Me.txtqtaolio1.TabIndex = 204
        '
        'Button7
        '
        Me.Button7.Image = My.Resources.Resources._call
        Me.Button7.Location = New System.Drawing.Point(188, 23)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(42, 35)
        Me.Button7.TabIndex = 203
        Me.Button7.UseVisualStyleBackColor = True
        '
        'btnfiltra
        '
        Me.btnfiltra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnfiltra.Image = My.Resources.Resources.cerca
        Me.btnfiltra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfiltra.Location = New System.Drawing.Point(152, 263)
        Me.btnfiltra.Margin = New System.Windows.Forms.Padding(2)
        Me.btnfiltra.Name = "btnfiltra"
        Me.btnfiltra.Size = New System.Drawing.Size(94, 46)
        Me.btnfiltra.TabIndex = 202
        Me.btnfiltra.Text = "Filtra"
        Me.btnfiltra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnfiltra.UseVisualStyleBackColor = True
        '
        'cmblistamagazzini
        '
        Me.cmblistamagazzini.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmblistamagazzini.FormattingEnabled = True
        Me.cmblistamagazzini.Location = New System.Drawing.Point(14, 102)
        Me.cmblistamagazzini.Margin = New System.Windows.Forms.Padding(2)
        Me.cmblistamagazzini.Name = "cmblistamagazzini"
        Me.cmblistamagazzini.Size = New System.Drawing.Size(232, 21)
        Me.cmblistamagazzini.TabIndex = 199
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 87)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 198
        Me.Label7.Text = "Magazzino"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(92, 11)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 13)
        Me.Label8.TabIndex = 197
        Me.Label8.Text = "al"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 11)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 13)
        Me.Label9.TabIndex = 196
        Me.Label9.Text = "Dal"
        '
        'txtal
        '
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtal.Location = New System.Drawing.Point(99, 30)
        Me.txtal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(84, 20)
        Me.txtal.TabIndex = 195
        Me.txtal.Value = New Date(2019, 8, 17, 0, 0, 0, 0)
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdal.Location = New System.Drawing.Point(12, 30)
        Me.txtdal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(84, 20)
        Me.txtdal.TabIndex = 194
        Me.txtdal.Value = New Date(2019, 8, 17, 0, 0, 0, 0)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 341)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 193
        Me.Label5.Text = "Olive"
        Me.Label5.Visible = False
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button2.Location = New System.Drawing.Point(241, 146)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(28, 25)
        Me.Button2.TabIndex = 192
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnannullannata
        '
        Me.btnannullannata.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullannata.Location = New System.Drawing.Point(218, 355)
        Me.btnannullannata.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannullannata.Name = "btnannullannata"
        Me.btnannullannata.Size = New System.Drawing.Size(28, 25)
        Me.btnannullannata.TabIndex = 191
        Me.btnannullannata.TabStop = False
        Me.btnannullannata.UseVisualStyleBackColor = True
        Me.btnannullannata.Visible = False
        '
        'btncercatipodoc
        '
        Me.btncercatipodoc.Image = My.Resources.Resources._16bin
        Me.btncercatipodoc.Location = New System.Drawing.Point(188, 355)
        Me.btncercatipodoc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btncercatipodoc.Name = "btncercatipodoc"
        Me.btncercatipodoc.Size = New System.Drawing.Size(28, 25)
        Me.btncercatipodoc.TabIndex = 174
        Me.btncercatipodoc.UseVisualStyleBackColor = True
        Me.btncercatipodoc.Visible = False
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources._16bin
        Me.Button1.Location = New System.Drawing.Point(184, 146)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 25)
        Me.Button1.TabIndex = 190
        Me.Button1.UseVisualStyleBackColor = True
        '
        'view_molitura_olive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1036, 442)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_molitura_olive"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Molitura olive"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        CType(Me.dtgridbins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ContextMenuStrip5.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
