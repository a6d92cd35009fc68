Partial Class view_uscita_merce
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle18 = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_uscita_merce))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btncerca = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.txtdtopz = New System.Windows.Forms.MaskedTextBox()
        Me.txtnmanno = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbilitaPerModificaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnaggmag = New System.Windows.Forms.Button()
        Me.btncercarecscar = New System.Windows.Forms.Button()
        Me.txtora = New System.Windows.Forms.MaskedTextBox()
        Me.cmbmagazzino = New System.Windows.Forms.TextBox()
        Me.txtrecscarico = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip6 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GeneraLottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlsassegnalottomanuale = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtnum = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AbilitaPerModificaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtmagdest = New System.Windows.Forms.TextBox()
        Me.btnmagdest = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtarticolo = New System.Windows.Forms.TextBox()
        Me.btncercaart = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnannullannata = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtannata = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtfondo = New System.Windows.Forms.TextBox()
        Me.txtprezzo = New System.Windows.Forms.TextBox()
        Me.txtqta = New System.Windows.Forms.TextBox()
        Me.chkivato = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtgc = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.btncercatipodoc = New System.Windows.Forms.Button()
        Me.txtdtdoc = New System.Windows.Forms.MaskedTextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtndoc = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtsoggetto = New System.Windows.Forms.TextBox()
        Me.txttipodoc = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dtgrid = New qualera.custom_grid()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Prodotto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtnote = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtidmagcarico = New System.Windows.Forms.TextBox()
        Me.txtidart = New System.Windows.Forms.TextBox()
        Me.txtidsoggetto = New System.Windows.Forms.TextBox()
        Me.txtidmag = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip6.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.ToolStripSeparator1, Me.btnsalva, Me.ToolStripSeparator3, Me.btnelimina, Me.ToolStripSeparator2, Me.btncerca, Me.ToolStripSeparator4, Me.ToolStripButton2, Me.ToolStripButton1, Me.ToolStripSeparator5})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(952, 70)
        Me.ToolStrip1.TabIndex = 188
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
        'btnsalva
        '
        Me.btnsalva.Image = My.Resources.Resources.salva
        Me.btnsalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnsalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsalva.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Size = New System.Drawing.Size(52, 67)
        Me.btnsalva.Text = "Salva"
        Me.btnsalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 70)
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
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 70)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.calend
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(68, 67)
        Me.ToolStripButton2.Text = "Ultima Op."
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.cop
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton1.Text = "Duplica"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 70)
        Me.ToolStripSeparator5.Visible = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 17
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 47.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.09524!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 27.10623!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.79853!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel3, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdtopz, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnmanno, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnaggmag, 10, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btncercarecscar, 13, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtora, 7, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbmagazzino, 9, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtrecscarico, 12, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 8, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 11, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnum, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 14, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtmagdest, 15, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnmagdest, 16, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(938, 34)
        Me.TableLayoutPanel1.TabIndex = 189
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Location = New System.Drawing.Point(198, 0)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.LinkLabel3.Size = New System.Drawing.Size(53, 18)
        Me.LinkLabel3.TabIndex = 202
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Data opz."
        '
        'txtdtopz
        '
        Me.txtdtopz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdtopz.Location = New System.Drawing.Point(257, 6)
        Me.txtdtopz.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtdtopz.Mask = "00/00/0000"
        Me.txtdtopz.Name = "txtdtopz"
        Me.txtdtopz.Size = New System.Drawing.Size(70, 20)
        Me.txtdtopz.TabIndex = 198
        Me.txtdtopz.ValidatingType = GetType(Date)
        '
        'txtnmanno
        '
        Me.txtnmanno.ContextMenuStrip = Me.ContextMenuStrip1
        Me.txtnmanno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnmanno.Location = New System.Drawing.Point(56, 6)
        Me.txtnmanno.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtnmanno.Name = "txtnmanno"
        Me.txtnmanno.ReadOnly = True
        Me.txtnmanno.Size = New System.Drawing.Size(40, 20)
        Me.txtnmanno.TabIndex = 0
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
        'btnaggmag
        '
        Me.btnaggmag.Image = My.Resources.Resources._16bin
        Me.btnaggmag.Location = New System.Drawing.Point(550, 2)
        Me.btnaggmag.Margin = New System.Windows.Forms.Padding(2)
        Me.btnaggmag.Name = "btnaggmag"
        Me.btnaggmag.Size = New System.Drawing.Size(28, 25)
        Me.btnaggmag.TabIndex = 163
        Me.btnaggmag.TabStop = False
        Me.btnaggmag.UseVisualStyleBackColor = True
        '
        'btncercarecscar
        '
        Me.btncercarecscar.Enabled = False
        Me.btncercarecscar.Image = My.Resources.Resources._16bin
        Me.btncercarecscar.Location = New System.Drawing.Point(718, 2)
        Me.btncercarecscar.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercarecscar.Name = "btncercarecscar"
        Me.btncercarecscar.Size = New System.Drawing.Size(28, 25)
        Me.btncercarecscar.TabIndex = 193
        Me.btncercarecscar.TabStop = False
        Me.btncercarecscar.UseVisualStyleBackColor = True
        '
        'txtora
        '
        Me.txtora.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtora.Location = New System.Drawing.Point(363, 6)
        Me.txtora.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtora.Mask = "00:00"
        Me.txtora.Name = "txtora"
        Me.txtora.Size = New System.Drawing.Size(41, 20)
        Me.txtora.TabIndex = 3
        Me.txtora.ValidatingType = GetType(Date)
        '
        'cmbmagazzino
        '
        Me.cmbmagazzino.BackColor = System.Drawing.Color.WhiteSmoke
        Me.cmbmagazzino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbmagazzino.Location = New System.Drawing.Point(446, 6)
        Me.cmbmagazzino.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.cmbmagazzino.Name = "cmbmagazzino"
        Me.cmbmagazzino.ReadOnly = True
        Me.cmbmagazzino.Size = New System.Drawing.Size(100, 20)
        Me.cmbmagazzino.TabIndex = 4
        '
        'txtrecscarico
        '
        Me.txtrecscarico.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtrecscarico.ContextMenuStrip = Me.ContextMenuStrip6
        Me.txtrecscarico.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtrecscarico.Location = New System.Drawing.Point(644, 6)
        Me.txtrecscarico.Margin = New System.Windows.Forms.Padding(2, 6, 2, 2)
        Me.txtrecscarico.Name = "txtrecscarico"
        Me.txtrecscarico.ReadOnly = True
        Me.txtrecscarico.Size = New System.Drawing.Size(70, 20)
        Me.txtrecscarico.TabIndex = 5
        '
        'ContextMenuStrip6
        '
        Me.ContextMenuStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneraLottoToolStripMenuItem, Me.tlsassegnalottomanuale})
        Me.ContextMenuStrip6.Name = "ContextMenuStrip6"
        Me.ContextMenuStrip6.Size = New System.Drawing.Size(224, 48)
        '
        'GeneraLottoToolStripMenuItem
        '
        Me.GeneraLottoToolStripMenuItem.Name = "GeneraLottoToolStripMenuItem"
        Me.GeneraLottoToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.GeneraLottoToolStripMenuItem.Text = "Genera lotto"
        '
        'tlsassegnalottomanuale
        '
        Me.tlsassegnalottomanuale.Name = "tlsassegnalottomanuale"
        Me.tlsassegnalottomanuale.Size = New System.Drawing.Size(223, 22)
        Me.tlsassegnalottomanuale.Text = "Assegna lotto manualmente"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(333, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label3.Size = New System.Drawing.Size(24, 18)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Ora"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(410, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label19.Size = New System.Drawing.Size(31, 18)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Mag."
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(582, 5)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 5, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 13)
        Me.Label13.TabIndex = 192
        Me.Label13.Text = "Recipiente"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnum
        '
        Me.txtnum.ContextMenuStrip = Me.ContextMenuStrip2
        Me.txtnum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnum.Location = New System.Drawing.Point(161, 6)
        Me.txtnum.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtnum.Name = "txtnum"
        Me.txtnum.ReadOnly = True
        Me.txtnum.Size = New System.Drawing.Size(31, 20)
        Me.txtnum.TabIndex = 1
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(102, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label1.Size = New System.Drawing.Size(53, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Numero   "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label6.Size = New System.Drawing.Size(47, 18)
        Me.Label6.TabIndex = 193
        Me.Label6.Text = "N.°Anno"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(751, 5)
        Me.Label16.Margin = New System.Windows.Forms.Padding(3, 5, 3, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 13)
        Me.Label16.TabIndex = 199
        Me.Label16.Text = "Mag.Dest"
        '
        'txtmagdest
        '
        Me.txtmagdest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtmagdest.Location = New System.Drawing.Point(810, 6)
        Me.txtmagdest.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtmagdest.Name = "txtmagdest"
        Me.txtmagdest.ReadOnly = True
        Me.txtmagdest.Size = New System.Drawing.Size(89, 20)
        Me.txtmagdest.TabIndex = 200
        '
        'btnmagdest
        '
        Me.btnmagdest.Enabled = False
        Me.btnmagdest.Image = My.Resources.Resources._16bin
        Me.btnmagdest.Location = New System.Drawing.Point(905, 3)
        Me.btnmagdest.Name = "btnmagdest"
        Me.btnmagdest.Size = New System.Drawing.Size(28, 25)
        Me.btnmagdest.TabIndex = 201
        Me.btnmagdest.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label11.Size = New System.Drawing.Size(63, 22)
        Me.Label11.TabIndex = 187
        Me.Label11.Text = "Articolo (F1)"
        '
        'txtarticolo
        '
        Me.txtarticolo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtarticolo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtarticolo.Location = New System.Drawing.Point(72, 6)
        Me.txtarticolo.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtarticolo.Name = "txtarticolo"
        Me.txtarticolo.ReadOnly = True
        Me.txtarticolo.Size = New System.Drawing.Size(332, 20)
        Me.txtarticolo.TabIndex = 9
        '
        'btncercaart
        '
        Me.btncercaart.Image = My.Resources.Resources._16bin
        Me.btncercaart.Location = New System.Drawing.Point(410, 2)
        Me.btncercaart.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btncercaart.Name = "btncercaart"
        Me.btncercaart.Size = New System.Drawing.Size(28, 25)
        Me.btncercaart.TabIndex = 187
        Me.btncercaart.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 11
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 76.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 7, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btncercaart, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtarticolo, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtannata, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label14, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label15, 3, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtfondo, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.txtprezzo, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtqta, 10, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.chkivato, 8, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label20, 9, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 72)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(938, 109)
        Me.TableLayoutPanel2.TabIndex = 190
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(727, 36)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(64, 70)
        Me.Panel1.TabIndex = 201
        Me.Panel1.Visible = False
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources._16bin
        Me.Button3.Location = New System.Drawing.Point(2, 0)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(28, 25)
        Me.Button3.TabIndex = 199
        Me.Button3.TabStop = False
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button4.Location = New System.Drawing.Point(29, 0)
        Me.Button4.Margin = New System.Windows.Forms.Padding(2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(28, 25)
        Me.Button4.TabIndex = 200
        Me.Button4.TabStop = False
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnannullannata)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Location = New System.Drawing.Point(567, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(60, 27)
        Me.Panel2.TabIndex = 195
        '
        'btnannullannata
        '
        Me.btnannullannata.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullannata.Location = New System.Drawing.Point(30, 0)
        Me.btnannullannata.Margin = New System.Windows.Forms.Padding(2)
        Me.btnannullannata.Name = "btnannullannata"
        Me.btnannullannata.Size = New System.Drawing.Size(28, 25)
        Me.btnannullannata.TabIndex = 195
        Me.btnannullannata.TabStop = False
        Me.btnannullannata.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources._16bin
        Me.Button1.Location = New System.Drawing.Point(2, 0)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 25)
        Me.Button1.TabIndex = 194
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(444, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label4.Size = New System.Drawing.Size(41, 22)
        Me.Label4.TabIndex = 194
        Me.Label4.Text = "Annata"
        '
        'txtannata
        '
        Me.txtannata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtannata.Location = New System.Drawing.Point(491, 6)
        Me.txtannata.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtannata.Name = "txtannata"
        Me.txtannata.ReadOnly = True
        Me.txtannata.Size = New System.Drawing.Size(70, 20)
        Me.txtannata.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label5.Location = New System.Drawing.Point(682, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label5.Size = New System.Drawing.Size(39, 33)
        Me.Label5.TabIndex = 196
        Me.Label5.Text = "Prezzo"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(72, 33)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(153, 13)
        Me.Label14.TabIndex = 197
        Me.Label14.Text = "Per Info giacenza prodotto (F2)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(444, 33)
        Me.Label15.Name = "Label15"
        Me.Label15.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label15.Size = New System.Drawing.Size(37, 22)
        Me.Label15.TabIndex = 198
        Me.Label15.Text = "Fondo"
        Me.Label15.Visible = False
        '
        'txtfondo
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtfondo, 3)
        Me.txtfondo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtfondo.Location = New System.Drawing.Point(491, 39)
        Me.txtfondo.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtfondo.Multiline = True
        Me.txtfondo.Name = "txtfondo"
        Me.txtfondo.ReadOnly = True
        Me.txtfondo.Size = New System.Drawing.Size(230, 67)
        Me.txtfondo.TabIndex = 199
        Me.txtfondo.Visible = False
        '
        'txtprezzo
        '
        Me.txtprezzo.Location = New System.Drawing.Point(727, 6)
        Me.txtprezzo.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtprezzo.Name = "txtprezzo"
        Me.txtprezzo.Size = New System.Drawing.Size(64, 20)
        Me.txtprezzo.TabIndex = 203
        '
        'txtqta
        '
        Me.txtqta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtqta.Location = New System.Drawing.Point(871, 6)
        Me.txtqta.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtqta.Name = "txtqta"
        Me.txtqta.Size = New System.Drawing.Size(64, 20)
        Me.txtqta.TabIndex = 11
        '
        'chkivato
        '
        Me.chkivato.AutoSize = True
        Me.chkivato.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkivato.Location = New System.Drawing.Point(797, 3)
        Me.chkivato.Name = "chkivato"
        Me.chkivato.Size = New System.Drawing.Size(38, 27)
        Me.chkivato.TabIndex = 204
        Me.chkivato.Text = "Iv."
        Me.chkivato.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(841, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Padding = New System.Windows.Forms.Padding(0, 9, 0, 0)
        Me.Label20.Size = New System.Drawing.Size(24, 22)
        Me.Label20.TabIndex = 202
        Me.Label20.Text = "Qtà"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(788, 148)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 9, 3, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 13)
        Me.Label12.TabIndex = 197
        Me.Label12.Text = "Giacenza"
        Me.Label12.Visible = False
        '
        'txtgc
        '
        Me.txtgc.Location = New System.Drawing.Point(859, 148)
        Me.txtgc.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtgc.Name = "txtgc"
        Me.txtgc.ReadOnly = True
        Me.txtgc.Size = New System.Drawing.Size(79, 20)
        Me.txtgc.TabIndex = 198
        Me.txtgc.Visible = False
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 10
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.66666!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.btncercatipodoc, 9, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtdtdoc, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button2, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtndoc, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label9, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txtsoggetto, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.txttipodoc, 8, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label21, 7, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 37)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(938, 35)
        Me.TableLayoutPanel3.TabIndex = 194
        '
        'btncercatipodoc
        '
        Me.btncercatipodoc.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btncercatipodoc.Location = New System.Drawing.Point(893, 2)
        Me.btncercatipodoc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btncercatipodoc.Name = "btncercatipodoc"
        Me.btncercatipodoc.Size = New System.Drawing.Size(42, 28)
        Me.btncercatipodoc.TabIndex = 201
        Me.btncercatipodoc.UseVisualStyleBackColor = True
        '
        'txtdtdoc
        '
        Me.txtdtdoc.Location = New System.Drawing.Point(65, 6)
        Me.txtdtdoc.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtdtdoc.Mask = "00/00/0000"
        Me.txtdtdoc.Name = "txtdtdoc"
        Me.txtdtdoc.Size = New System.Drawing.Size(74, 20)
        Me.txtdtdoc.TabIndex = 198
        Me.txtdtdoc.ValidatingType = GetType(Date)
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources._16bin
        Me.Button2.Location = New System.Drawing.Point(613, 2)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(28, 25)
        Me.Button2.TabIndex = 198
        Me.Button2.TabStop = False
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label7.Size = New System.Drawing.Size(56, 18)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Data Doc."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(146, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label8.Size = New System.Drawing.Size(41, 18)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "N.Doc."
        '
        'txtndoc
        '
        Me.txtndoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtndoc.Location = New System.Drawing.Point(193, 6)
        Me.txtndoc.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtndoc.Name = "txtndoc"
        Me.txtndoc.Size = New System.Drawing.Size(87, 20)
        Me.txtndoc.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(286, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label9.Size = New System.Drawing.Size(50, 18)
        Me.Label9.TabIndex = 196
        Me.Label9.Text = "Soggetto"
        '
        'txtsoggetto
        '
        Me.txtsoggetto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsoggetto.Location = New System.Drawing.Point(342, 6)
        Me.txtsoggetto.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txtsoggetto.Name = "txtsoggetto"
        Me.txtsoggetto.ReadOnly = True
        Me.txtsoggetto.Size = New System.Drawing.Size(266, 20)
        Me.txtsoggetto.TabIndex = 8
        '
        'txttipodoc
        '
        Me.txttipodoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttipodoc.Location = New System.Drawing.Point(757, 6)
        Me.txttipodoc.Margin = New System.Windows.Forms.Padding(3, 6, 3, 3)
        Me.txttipodoc.Name = "txttipodoc"
        Me.txttipodoc.ReadOnly = True
        Me.txttipodoc.Size = New System.Drawing.Size(130, 20)
        Me.txttipodoc.TabIndex = 200
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(646, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Label21.Size = New System.Drawing.Size(105, 18)
        Me.Label21.TabIndex = 202
        Me.Label21.Text = "Tipo documento (F1)"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 104)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(952, 456)
        Me.TabControl1.TabIndex = 195
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel3)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage1.Controls.Add(Me.txtidmagcarico)
        Me.TabPage1.Controls.Add(Me.txtidart)
        Me.TabPage1.Controls.Add(Me.txtidsoggetto)
        Me.TabPage1.Controls.Add(Me.txtidmag)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Controls.Add(Me.txtgc)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(944, 430)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generale"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.dtgrid)
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.Panel4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 220)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(938, 207)
        Me.Panel3.TabIndex = 201
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.data, Me.numero, Me.rec, Me.Prodotto, Me.qta})
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle19
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgrid.Location = New System.Drawing.Point(0, 37)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(938, 129)
        Me.dtgrid.TabIndex = 20
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'data
        '
        DataGridViewCellStyle18.Format = "d"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.data.DefaultCellStyle = DataGridViewCellStyle18
        Me.data.FillWeight = 20.0!
        Me.data.HeaderText = "Data"
        Me.data.Name = "data"
        Me.data.ReadOnly = True
        '
        'numero
        '
        Me.numero.FillWeight = 30.0!
        Me.numero.HeaderText = "Numero"
        Me.numero.Name = "numero"
        Me.numero.ReadOnly = True
        '
        'rec
        '
        Me.rec.FillWeight = 40.0!
        Me.rec.HeaderText = "Rec"
        Me.rec.Name = "rec"
        Me.rec.ReadOnly = True
        '
        'Prodotto
        '
        Me.Prodotto.HeaderText = "prodotto"
        Me.Prodotto.Name = "Prodotto"
        Me.Prodotto.ReadOnly = True
        '
        'qta
        '
        Me.qta.FillWeight = 30.0!
        Me.qta.HeaderText = "Qtà"
        Me.qta.Name = "qta"
        Me.qta.ReadOnly = True
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label18)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(938, 37)
        Me.Panel5.TabIndex = 21
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Maroon
        Me.Label18.Location = New System.Drawing.Point(3, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(281, 24)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Ultimo movimento da copiare"
        '
        'Panel4
        '
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 166)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(938, 41)
        Me.Panel4.TabIndex = 0
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.txtnote, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label17, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 181)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(938, 39)
        Me.TableLayoutPanel4.TabIndex = 200
        '
        'txtnote
        '
        Me.txtnote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnote.Location = New System.Drawing.Point(39, 3)
        Me.txtnote.MaxLength = 300
        Me.txtnote.Multiline = True
        Me.txtnote.Name = "txtnote"
        Me.txtnote.Size = New System.Drawing.Size(896, 33)
        Me.txtnote.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(30, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "Note"
        '
        'txtidmagcarico
        '
        Me.txtidmagcarico.Location = New System.Drawing.Point(905, 187)
        Me.txtidmagcarico.Name = "txtidmagcarico"
        Me.txtidmagcarico.Size = New System.Drawing.Size(30, 20)
        Me.txtidmagcarico.TabIndex = 199
        Me.txtidmagcarico.Text = "0"
        Me.txtidmagcarico.Visible = False
        '
        'txtidart
        '
        Me.txtidart.Location = New System.Drawing.Point(868, 187)
        Me.txtidart.Name = "txtidart"
        Me.txtidart.Size = New System.Drawing.Size(30, 20)
        Me.txtidart.TabIndex = 197
        Me.txtidart.Text = "0"
        Me.txtidart.Visible = False
        '
        'txtidsoggetto
        '
        Me.txtidsoggetto.Location = New System.Drawing.Point(832, 187)
        Me.txtidsoggetto.Name = "txtidsoggetto"
        Me.txtidsoggetto.Size = New System.Drawing.Size(30, 20)
        Me.txtidsoggetto.TabIndex = 196
        Me.txtidsoggetto.Text = "0"
        Me.txtidsoggetto.Visible = False
        '
        'txtidmag
        '
        Me.txtidmag.Location = New System.Drawing.Point(796, 187)
        Me.txtidmag.Name = "txtidmag"
        Me.txtidmag.Size = New System.Drawing.Size(30, 20)
        Me.txtidmag.TabIndex = 195
        Me.txtidmag.Text = "0"
        Me.txtidmag.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Black
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(0, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(952, 34)
        Me.Label10.TabIndex = 196
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'view_uscita_merce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(952, 560)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "view_uscita_merce"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Uscita merce"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip6.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
