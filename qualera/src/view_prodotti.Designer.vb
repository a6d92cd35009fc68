Partial Class view_prodotti
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_prodotti))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkprimasprem = New System.Windows.Forms.CheckBox()
        Me.chkef = New System.Windows.Forms.CheckBox()
        Me.chkinconv = New System.Windows.Forms.CheckBox()
        Me.chkbio = New System.Windows.Forms.CheckBox()
        Me.chkct = New System.Windows.Forms.CheckBox()
        Me.txtannotazioni = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtdscmr = New System.Windows.Forms.TextBox()
        Me.txtnom = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbcultivar = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cnbum = New System.Windows.Forms.ComboBox()
        Me.cmbregistro = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtcodice = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtcodlotto = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtdescrzizione = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbcatsian = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmborsian = New System.Windows.Forms.ComboBox()
        Me.dtgriorspsian = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtbarcode = New System.Windows.Forms.TextBox()
        Me.cmbfornitore = New System.Windows.Forms.TextBox()
        Me.chksian = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnorspec = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnaddum = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btncercaanag = New System.Windows.Forms.Button()
        Me.btnagganag = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.rbbio = New System.Windows.Forms.RadioButton()
        Me.rbdop = New System.Windows.Forms.RadioButton()
        Me.rbacqua = New System.Windows.Forms.RadioButton()
        Me.btnreg = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dtgrid = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.denominazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iv = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtpzacq = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtscortamin = New System.Windows.Forms.TextBox()
        Me.txtriord = New System.Windows.Forms.TextBox()
        Me.txtpzvendnet = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbaliquota = New System.Windows.Forms.ComboBox()
        Me.btnaddiva = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.chkblocca = New System.Windows.Forms.CheckBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.txttiplist = New System.Windows.Forms.ComboBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.rbf5 = New System.Windows.Forms.RadioButton()
        Me.rbf4 = New System.Windows.Forms.RadioButton()
        Me.rbf3 = New System.Windows.Forms.RadioButton()
        Me.rbf2 = New System.Windows.Forms.RadioButton()
        Me.cmbsottocategoria = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbcategoria = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnuovo = New System.Windows.Forms.ToolStripButton()
        Me.btnsalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnelimina = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btncerca = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btndupulica = New System.Windows.Forms.ToolStripSplitButton()
        Me.CercaCopiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ImportaListinoCediToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsportaListinoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaListinoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.btnaddsottocat = New System.Windows.Forms.Button()
        Me.btnaggcat = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dtgriorspsian, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 70)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(704, 672)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage1.Size = New System.Drawing.Size(696, 644)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generale"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 6
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 183.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 139.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.txtannotazioni, 1, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 0, 14)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdscmr, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnom, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbcultivar, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.cnbum, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbregistro, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label21, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtcodice, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label18, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtcodlotto, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdescrzizione, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label14, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbcatsian, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Label15, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.cmborsian, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.dtgriorspsian, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label16, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label17, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.txtbarcode, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.cmbfornitore, 1, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.chksian, 5, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Button2, 4, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Button3, 4, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.btnorspec, 4, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Button1, 4, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.btnaddum, 2, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 4, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnreg, 4, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Button5, 3, 12)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 16
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 114.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(690, 640)
        Me.TableLayoutPanel1.TabIndex = 36
        '
        'Panel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 5)
        Me.Panel2.Controls.Add(Me.chkprimasprem)
        Me.Panel2.Controls.Add(Me.chkef)
        Me.Panel2.Controls.Add(Me.chkinconv)
        Me.Panel2.Controls.Add(Me.chkbio)
        Me.Panel2.Controls.Add(Me.chkct)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(133, 372)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(554, 24)
        Me.Panel2.TabIndex = 54
        '
        'chkprimasprem
        '
        Me.chkprimasprem.AutoSize = True
        Me.chkprimasprem.Location = New System.Drawing.Point(3, 0)
        Me.chkprimasprem.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkprimasprem.Name = "chkprimasprem"
        Me.chkprimasprem.Size = New System.Drawing.Size(77, 19)
        Me.chkprimasprem.TabIndex = 42
        Me.chkprimasprem.Text = "P.Sprem."
        Me.chkprimasprem.UseVisualStyleBackColor = True
        '
        'chkef
        '
        Me.chkef.AutoSize = True
        Me.chkef.Location = New System.Drawing.Point(98, 0)
        Me.chkef.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkef.Name = "chkef"
        Me.chkef.Size = New System.Drawing.Size(76, 19)
        Me.chkef.TabIndex = 43
        Me.chkef.Text = "E.Freddo"
        Me.chkef.UseVisualStyleBackColor = True
        '
        'chkinconv
        '
        Me.chkinconv.AutoSize = True
        Me.chkinconv.Location = New System.Drawing.Point(342, 0)
        Me.chkinconv.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkinconv.Name = "chkinconv"
        Me.chkinconv.Size = New System.Drawing.Size(69, 19)
        Me.chkinconv.TabIndex = 53
        Me.chkinconv.Text = "In.Conv."
        Me.chkinconv.UseVisualStyleBackColor = True
        '
        'chkbio
        '
        Me.chkbio.AutoSize = True
        Me.chkbio.Location = New System.Drawing.Point(195, 0)
        Me.chkbio.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkbio.Name = "chkbio"
        Me.chkbio.Size = New System.Drawing.Size(44, 19)
        Me.chkbio.TabIndex = 44
        Me.chkbio.Text = "Bio"
        Me.chkbio.UseVisualStyleBackColor = True
        '
        'chkct
        '
        Me.chkct.AutoSize = True
        Me.chkct.Location = New System.Drawing.Point(253, 0)
        Me.chkct.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkct.Name = "chkct"
        Me.chkct.Size = New System.Drawing.Size(67, 19)
        Me.chkct.TabIndex = 52
        Me.chkct.Text = "Conto/t."
        Me.chkct.UseVisualStyleBackColor = True
        '
        'txtannotazioni
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtannotazioni, 4)
        Me.txtannotazioni.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtannotazioni.Location = New System.Drawing.Point(133, 546)
        Me.txtannotazioni.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtannotazioni.Multiline = True
        Me.txtannotazioni.Name = "txtannotazioni"
        Me.txtannotazioni.Size = New System.Drawing.Size(475, 69)
        Me.txtannotazioni.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Location = New System.Drawing.Point(3, 544)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(124, 73)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Note"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtdscmr
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtdscmr, 5)
        Me.txtdscmr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdscmr.Location = New System.Drawing.Point(133, 129)
        Me.txtdscmr.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtdscmr.Name = "txtdscmr"
        Me.txtdscmr.Size = New System.Drawing.Size(554, 21)
        Me.txtdscmr.TabIndex = 4
        '
        'txtnom
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtnom, 2)
        Me.txtnom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnom.Location = New System.Drawing.Point(133, 74)
        Me.txtnom.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.txtnom.Name = "txtnom"
        Me.txtnom.Size = New System.Drawing.Size(153, 21)
        Me.txtnom.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Location = New System.Drawing.Point(3, 498)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(124, 46)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Fornitore"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbcultivar
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbcultivar, 3)
        Me.cmbcultivar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbcultivar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcultivar.FormattingEnabled = True
        Me.cmbcultivar.Location = New System.Drawing.Point(133, 405)
        Me.cmbcultivar.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.cmbcultivar.Name = "cmbcultivar"
        Me.cmbcultivar.Size = New System.Drawing.Size(336, 23)
        Me.cmbcultivar.Sorted = True
        Me.cmbcultivar.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(3, 464)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 34)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Barcode"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label20.Location = New System.Drawing.Point(3, 127)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(124, 25)
        Me.Label20.TabIndex = 56
        Me.Label20.Text = "Descrizione cmr"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cnbum
        '
        Me.cnbum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cnbum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cnbum.FormattingEnabled = True
        Me.cnbum.Location = New System.Drawing.Point(133, 438)
        Me.cnbum.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.cnbum.Name = "cnbum"
        Me.cnbum.Size = New System.Drawing.Size(80, 23)
        Me.cnbum.TabIndex = 9
        '
        'cmbregistro
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbregistro, 3)
        Me.cmbregistro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbregistro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbregistro.FormattingEnabled = True
        Me.cmbregistro.Location = New System.Drawing.Point(133, 158)
        Me.cmbregistro.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.cmbregistro.Name = "cmbregistro"
        Me.cmbregistro.Size = New System.Drawing.Size(336, 23)
        Me.cmbregistro.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 432)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 32)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Um."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Codice"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Location = New System.Drawing.Point(3, 68)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(124, 29)
        Me.Label21.TabIndex = 57
        Me.Label21.Text = "Nomecl. Intrastat"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcodice
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtcodice, 2)
        Me.txtcodice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcodice.Location = New System.Drawing.Point(133, 9)
        Me.txtcodice.Margin = New System.Windows.Forms.Padding(3, 9, 3, 2)
        Me.txtcodice.Name = "txtcodice"
        Me.txtcodice.Size = New System.Drawing.Size(153, 21)
        Me.txtcodice.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Location = New System.Drawing.Point(3, 152)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(124, 34)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Registro"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Location = New System.Drawing.Point(3, 40)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(124, 28)
        Me.Label19.TabIndex = 48
        Me.Label19.Text = "Codice lotto"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcodlotto
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtcodlotto, 2)
        Me.txtcodlotto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcodlotto.Location = New System.Drawing.Point(133, 46)
        Me.txtcodlotto.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.txtcodlotto.Name = "txtcodlotto"
        Me.txtcodlotto.Size = New System.Drawing.Size(153, 21)
        Me.txtcodlotto.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 30)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Descrizione"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdescrzizione
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtdescrzizione, 5)
        Me.txtdescrzizione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdescrzizione.Location = New System.Drawing.Point(133, 103)
        Me.txtdescrzizione.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.txtdescrzizione.Name = "txtdescrzizione"
        Me.txtdescrzizione.Size = New System.Drawing.Size(554, 21)
        Me.txtdescrzizione.TabIndex = 3
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Location = New System.Drawing.Point(3, 186)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(124, 35)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Categoria "
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbcatsian
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbcatsian, 3)
        Me.cmbcatsian.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbcatsian.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcatsian.DropDownWidth = 500
        Me.cmbcatsian.FormattingEnabled = True
        Me.cmbcatsian.Location = New System.Drawing.Point(133, 192)
        Me.cmbcatsian.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.cmbcatsian.Name = "cmbcatsian"
        Me.cmbcatsian.Size = New System.Drawing.Size(336, 23)
        Me.cmbcatsian.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Location = New System.Drawing.Point(3, 221)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(124, 34)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Origine"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmborsian
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmborsian, 3)
        Me.cmborsian.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmborsian.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmborsian.DropDownWidth = 750
        Me.cmborsian.FormattingEnabled = True
        Me.cmborsian.Location = New System.Drawing.Point(133, 227)
        Me.cmborsian.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.cmborsian.Name = "cmborsian"
        Me.cmborsian.Size = New System.Drawing.Size(336, 23)
        Me.cmborsian.TabIndex = 7
        '
        'dtgriorspsian
        '
        Me.dtgriorspsian.AllowUserToAddRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgriorspsian.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dtgriorspsian.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgriorspsian.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgriorspsian.BackgroundColor = System.Drawing.Color.White
        Me.dtgriorspsian.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgriorspsian.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.TableLayoutPanel1.SetColumnSpan(Me.dtgriorspsian, 3)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgriorspsian.DefaultCellStyle = DataGridViewCellStyle1
        Me.dtgriorspsian.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgriorspsian.GridColor = System.Drawing.Color.White
        Me.dtgriorspsian.Location = New System.Drawing.Point(133, 257)
        Me.dtgriorspsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgriorspsian.Name = "dtgriorspsian"
        Me.dtgriorspsian.ReadOnly = True
        Me.dtgriorspsian.RowHeadersVisible = False
        Me.dtgriorspsian.RowTemplate.Height = 24
        Me.dtgriorspsian.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgriorspsian.Size = New System.Drawing.Size(336, 110)
        Me.dtgriorspsian.TabIndex = 22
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
        'Label16
        '
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label16.Location = New System.Drawing.Point(3, 255)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(124, 114)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "Origine spec."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Location = New System.Drawing.Point(3, 399)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(124, 33)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "Tipologia"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtbarcode
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtbarcode, 2)
        Me.txtbarcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtbarcode.Location = New System.Drawing.Point(133, 470)
        Me.txtbarcode.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.txtbarcode.Name = "txtbarcode"
        Me.txtbarcode.Size = New System.Drawing.Size(153, 21)
        Me.txtbarcode.TabIndex = 10
        '
        'cmbfornitore
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.cmbfornitore, 3)
        Me.cmbfornitore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbfornitore.Location = New System.Drawing.Point(133, 504)
        Me.cmbfornitore.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.cmbfornitore.Name = "cmbfornitore"
        Me.cmbfornitore.ReadOnly = True
        Me.cmbfornitore.Size = New System.Drawing.Size(336, 21)
        Me.cmbfornitore.TabIndex = 11
        '
        'chksian
        '
        Me.chksian.AutoSize = True
        Me.chksian.Location = New System.Drawing.Point(614, 158)
        Me.chksian.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.chksian.Name = "chksian"
        Me.chksian.Size = New System.Drawing.Size(73, 19)
        Me.chksian.TabIndex = 55
        Me.chksian.Text = "Op. Sian"
        Me.chksian.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources._16bin
        Me.Button2.Location = New System.Drawing.Point(475, 188)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 29)
        Me.Button2.TabIndex = 50
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources._16bin
        Me.Button3.Location = New System.Drawing.Point(475, 223)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(42, 29)
        Me.Button3.TabIndex = 51
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btnorspec
        '
        Me.btnorspec.Image = My.Resources.Resources._16bin
        Me.btnorspec.Location = New System.Drawing.Point(475, 257)
        Me.btnorspec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnorspec.Name = "btnorspec"
        Me.btnorspec.Size = New System.Drawing.Size(42, 29)
        Me.btnorspec.TabIndex = 41
        Me.btnorspec.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources._16bin
        Me.Button1.Location = New System.Drawing.Point(475, 401)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 29)
        Me.Button1.TabIndex = 47
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnaddum
        '
        Me.btnaddum.Image = My.Resources.Resources._16bin
        Me.btnaddum.Location = New System.Drawing.Point(219, 434)
        Me.btnaddum.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnaddum.Name = "btnaddum"
        Me.btnaddum.Size = New System.Drawing.Size(42, 28)
        Me.btnaddum.TabIndex = 37
        Me.btnaddum.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btncercaanag)
        Me.Panel3.Controls.Add(Me.btnagganag)
        Me.Panel3.Location = New System.Drawing.Point(475, 501)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(93, 34)
        Me.Panel3.TabIndex = 43
        '
        'btncercaanag
        '
        Me.btncercaanag.Image = My.Resources.Resources._16bin
        Me.btncercaanag.Location = New System.Drawing.Point(0, 0)
        Me.btncercaanag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btncercaanag.Name = "btncercaanag"
        Me.btncercaanag.Size = New System.Drawing.Size(42, 35)
        Me.btncercaanag.TabIndex = 42
        Me.btncercaanag.UseVisualStyleBackColor = True
        '
        'btnagganag
        '
        Me.btnagganag.Image = My.Resources.Resources.if_ic_undo_48px_352187
        Me.btnagganag.Location = New System.Drawing.Point(48, 0)
        Me.btnagganag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnagganag.Name = "btnagganag"
        Me.btnagganag.Size = New System.Drawing.Size(42, 35)
        Me.btnagganag.TabIndex = 41
        Me.btnagganag.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 3)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.rbbio)
        Me.Panel1.Controls.Add(Me.rbdop)
        Me.Panel1.Controls.Add(Me.rbacqua)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(292, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(395, 34)
        Me.Panel1.TabIndex = 58
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(352, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(30, 28)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'rbbio
        '
        Me.rbbio.AutoSize = True
        Me.rbbio.Location = New System.Drawing.Point(232, 6)
        Me.rbbio.Name = "rbbio"
        Me.rbbio.Size = New System.Drawing.Size(113, 19)
        Me.rbbio.TabIndex = 2
        Me.rbbio.TabStop = True
        Me.rbbio.Text = "3° - Pred. Acqua"
        Me.rbbio.UseVisualStyleBackColor = True
        '
        'rbdop
        '
        Me.rbdop.AutoSize = True
        Me.rbdop.Location = New System.Drawing.Point(124, 6)
        Me.rbdop.Name = "rbdop"
        Me.rbdop.Size = New System.Drawing.Size(102, 19)
        Me.rbdop.TabIndex = 1
        Me.rbdop.TabStop = True
        Me.rbdop.Text = "2° - Pred. Dop"
        Me.rbdop.UseVisualStyleBackColor = True
        '
        'rbacqua
        '
        Me.rbacqua.AutoSize = True
        Me.rbacqua.Location = New System.Drawing.Point(3, 6)
        Me.rbacqua.Name = "rbacqua"
        Me.rbacqua.Size = New System.Drawing.Size(114, 19)
        Me.rbacqua.TabIndex = 0
        Me.rbacqua.TabStop = True
        Me.rbacqua.Text = "1° - Pred. Sansa"
        Me.rbacqua.UseVisualStyleBackColor = True
        '
        'btnreg
        '
        Me.btnreg.Image = My.Resources.Resources._16bin
        Me.btnreg.Location = New System.Drawing.Point(475, 154)
        Me.btnreg.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnreg.Name = "btnreg"
        Me.btnreg.Size = New System.Drawing.Size(42, 29)
        Me.btnreg.TabIndex = 45
        Me.btnreg.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.Button5.Location = New System.Drawing.Point(292, 467)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(42, 28)
        Me.Button5.TabIndex = 59
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dtgrid)
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage2.Size = New System.Drawing.Size(696, 644)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Listino prezzi"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.denominazione, Me.prezzo, Me.Iv})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle3
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.White
        Me.dtgrid.Location = New System.Drawing.Point(3, 204)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(690, 438)
        Me.dtgrid.TabIndex = 21
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'codice
        '
        Me.codice.FillWeight = 70.0!
        Me.codice.HeaderText = "Denominazione"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        '
        'denominazione
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.denominazione.DefaultCellStyle = DataGridViewCellStyle8
        Me.denominazione.FillWeight = 30.0!
        Me.denominazione.HeaderText = "Ricarico"
        Me.denominazione.Name = "denominazione"
        Me.denominazione.ReadOnly = True
        Me.denominazione.Visible = False
        '
        'prezzo
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.prezzo.DefaultCellStyle = DataGridViewCellStyle9
        Me.prezzo.FillWeight = 50.0!
        Me.prezzo.HeaderText = "Prezzo vendita"
        Me.prezzo.Name = "prezzo"
        '
        'Iv
        '
        Me.Iv.FillWeight = 20.0!
        Me.Iv.HeaderText = "Ivato"
        Me.Iv.Name = "Iv"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 392.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtpzacq, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtscortamin, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtriord, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtpzvendnet, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.cmbaliquota, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.btnaddiva, 3, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label22, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.chkblocca, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Button6, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txttiplist, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Button7, 2, 5)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(690, 202)
        Me.TableLayoutPanel2.TabIndex = 40
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(123, 28)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Prezzo Acq."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpzacq
        '
        Me.txtpzacq.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpzacq.Location = New System.Drawing.Point(132, 6)
        Me.txtpzacq.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.txtpzacq.Name = "txtpzacq"
        Me.txtpzacq.Size = New System.Drawing.Size(115, 21)
        Me.txtpzacq.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 119)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(123, 28)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Riordino"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtscortamin
        '
        Me.txtscortamin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtscortamin.Location = New System.Drawing.Point(132, 96)
        Me.txtscortamin.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.txtscortamin.Name = "txtscortamin"
        Me.txtscortamin.Size = New System.Drawing.Size(115, 21)
        Me.txtscortamin.TabIndex = 16
        '
        'txtriord
        '
        Me.txtriord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtriord.Location = New System.Drawing.Point(132, 125)
        Me.txtriord.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.txtriord.Name = "txtriord"
        Me.txtriord.Size = New System.Drawing.Size(115, 21)
        Me.txtriord.TabIndex = 17
        '
        'txtpzvendnet
        '
        Me.txtpzvendnet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpzvendnet.Location = New System.Drawing.Point(132, 35)
        Me.txtpzvendnet.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.txtpzvendnet.Name = "txtpzvendnet"
        Me.txtpzvendnet.Size = New System.Drawing.Size(115, 21)
        Me.txtpzvendnet.TabIndex = 14
        Me.txtpzvendnet.Visible = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(123, 28)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Scorta min."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(3, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(123, 28)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Prezzo vendita"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 58)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 28)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Aliquota Iva"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbaliquota
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.cmbaliquota, 2)
        Me.cmbaliquota.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbaliquota.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbaliquota.FormattingEnabled = True
        Me.cmbaliquota.Location = New System.Drawing.Point(132, 64)
        Me.cmbaliquota.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.cmbaliquota.Name = "cmbaliquota"
        Me.cmbaliquota.Size = New System.Drawing.Size(507, 23)
        Me.cmbaliquota.TabIndex = 15
        '
        'btnaddiva
        '
        Me.btnaddiva.Image = My.Resources.Resources._16bin
        Me.btnaddiva.Location = New System.Drawing.Point(645, 60)
        Me.btnaddiva.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnaddiva.Name = "btnaddiva"
        Me.btnaddiva.Size = New System.Drawing.Size(42, 28)
        Me.btnaddiva.TabIndex = 39
        Me.btnaddiva.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(3, 152)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(123, 28)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Cod.Listino Acq."
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkblocca
        '
        Me.chkblocca.AutoSize = True
        Me.chkblocca.Location = New System.Drawing.Point(253, 37)
        Me.chkblocca.Margin = New System.Windows.Forms.Padding(3, 8, 3, 2)
        Me.chkblocca.Name = "chkblocca"
        Me.chkblocca.Size = New System.Drawing.Size(103, 19)
        Me.chkblocca.TabIndex = 14
        Me.chkblocca.Text = "Blocca prezzo"
        Me.chkblocca.UseVisualStyleBackColor = True
        Me.chkblocca.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(253, 3)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(29, 23)
        Me.Button6.TabIndex = 43
        Me.Button6.Text = "----"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'txttiplist
        '
        Me.txttiplist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttiplist.FormattingEnabled = True
        Me.txttiplist.Location = New System.Drawing.Point(132, 155)
        Me.txttiplist.Name = "txttiplist"
        Me.txttiplist.Size = New System.Drawing.Size(115, 23)
        Me.txttiplist.TabIndex = 44
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(253, 155)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(29, 23)
        Me.Button7.TabIndex = 45
        Me.Button7.Text = "----"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.LinkLabel2)
        Me.TabPage3.Controls.Add(Me.LinkLabel1)
        Me.TabPage3.Controls.Add(Me.PictureBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(696, 644)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Immagine"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(70, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(61, 15)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "184 x 184"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 242)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(203, 15)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Caricare immagini con formato .png"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(201, 82)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(108, 15)
        Me.LinkLabel2.TabIndex = 2
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Elimina Immagine"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(201, 46)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(101, 15)
        Me.LinkLabel1.TabIndex = 1
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Carica Immagine"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(11, 46)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(184, 184)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.rbf5)
        Me.TabPage4.Controls.Add(Me.rbf4)
        Me.TabPage4.Controls.Add(Me.rbf3)
        Me.TabPage4.Controls.Add(Me.rbf2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(696, 644)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Tasto rapido"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'rbf5
        '
        Me.rbf5.AutoSize = True
        Me.rbf5.Location = New System.Drawing.Point(146, 20)
        Me.rbf5.Name = "rbf5"
        Me.rbf5.Size = New System.Drawing.Size(39, 19)
        Me.rbf5.TabIndex = 3
        Me.rbf5.TabStop = True
        Me.rbf5.Text = "F5"
        Me.rbf5.UseVisualStyleBackColor = True
        '
        'rbf4
        '
        Me.rbf4.AutoSize = True
        Me.rbf4.Location = New System.Drawing.Point(101, 20)
        Me.rbf4.Name = "rbf4"
        Me.rbf4.Size = New System.Drawing.Size(39, 19)
        Me.rbf4.TabIndex = 2
        Me.rbf4.TabStop = True
        Me.rbf4.Text = "F4"
        Me.rbf4.UseVisualStyleBackColor = True
        '
        'rbf3
        '
        Me.rbf3.AutoSize = True
        Me.rbf3.Location = New System.Drawing.Point(56, 20)
        Me.rbf3.Name = "rbf3"
        Me.rbf3.Size = New System.Drawing.Size(39, 19)
        Me.rbf3.TabIndex = 1
        Me.rbf3.TabStop = True
        Me.rbf3.Text = "F3"
        Me.rbf3.UseVisualStyleBackColor = True
        '
        'rbf2
        '
        Me.rbf2.AutoSize = True
        Me.rbf2.Location = New System.Drawing.Point(11, 20)
        Me.rbf2.Name = "rbf2"
        Me.rbf2.Size = New System.Drawing.Size(39, 19)
        Me.rbf2.TabIndex = 0
        Me.rbf2.TabStop = True
        Me.rbf2.Text = "F2"
        Me.rbf2.UseVisualStyleBackColor = True
        '
        'cmbsottocategoria
        '
        Me.cmbsottocategoria.FormattingEnabled = True
        Me.cmbsottocategoria.Location = New System.Drawing.Point(141, 199)
        Me.cmbsottocategoria.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbsottocategoria.Name = "cmbsottocategoria"
        Me.cmbsottocategoria.Size = New System.Drawing.Size(273, 23)
        Me.cmbsottocategoria.TabIndex = 7
        Me.cmbsottocategoria.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 197)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 28)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Sottocategoria"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Visible = False
        '
        'cmbcategoria
        '
        Me.cmbcategoria.FormattingEnabled = True
        Me.cmbcategoria.Location = New System.Drawing.Point(141, 151)
        Me.cmbcategoria.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbcategoria.Name = "cmbcategoria"
        Me.cmbcategoria.Size = New System.Drawing.Size(273, 23)
        Me.cmbcategoria.TabIndex = 5
        Me.cmbcategoria.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 149)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 28)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Categoria"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovo, Me.btnsalva, Me.ToolStripSeparator1, Me.btnelimina, Me.ToolStripSeparator2, Me.btncerca, Me.ToolStripSeparator3, Me.btndupulica, Me.ToolStripSeparator4, Me.ToolStripButton2, Me.ToolStripSeparator5, Me.ToolStripButton1, Me.ToolStripSeparator6, Me.ToolStripButton3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(704, 70)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnuovo
        '
        Me.btnnuovo.Image = My.Resources.Resources.nuovo
        Me.btnnuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnnuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnuovo.Name = "btnnuovo"
        Me.btnnuovo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnnuovo.Size = New System.Drawing.Size(62, 67)
        Me.btnnuovo.Text = "Nuovo"
        Me.btnnuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnsalva
        '
        Me.btnsalva.Image = My.Resources.Resources.salva
        Me.btnsalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnsalva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsalva.Name = "btnsalva"
        Me.btnsalva.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.btnsalva.Size = New System.Drawing.Size(62, 67)
        Me.btnsalva.Text = "Salva"
        Me.btnsalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'btndupulica
        '
        Me.btndupulica.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CercaCopiaToolStripMenuItem, Me.DuplicaToolStripMenuItem})
        Me.btndupulica.Image = My.Resources.Resources.cop
        Me.btndupulica.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btndupulica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btndupulica.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.btndupulica.Name = "btndupulica"
        Me.btndupulica.Size = New System.Drawing.Size(64, 67)
        Me.btndupulica.Text = "Duplica"
        Me.btndupulica.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CercaCopiaToolStripMenuItem
        '
        Me.CercaCopiaToolStripMenuItem.Name = "CercaCopiaToolStripMenuItem"
        Me.CercaCopiaToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.CercaCopiaToolStripMenuItem.Text = "Cerca/Duplica"
        '
        'DuplicaToolStripMenuItem
        '
        Me.DuplicaToolStripMenuItem.Name = "DuplicaToolStripMenuItem"
        Me.DuplicaToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.DuplicaToolStripMenuItem.Text = "Duplica"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 70)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.anagrafica1
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(57, 67)
        Me.ToolStripButton2.Text = "Analitica"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 70)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportaListinoCediToolStripMenuItem, Me.EsportaListinoToolStripMenuItem, Me.ImportaListinoToolStripMenuItem})
        Me.ToolStripButton1.Image = My.Resources.Resources.expt
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(64, 67)
        Me.ToolStripButton1.Text = "Listino"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ImportaListinoCediToolStripMenuItem
        '
        Me.ImportaListinoCediToolStripMenuItem.Name = "ImportaListinoCediToolStripMenuItem"
        Me.ImportaListinoCediToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ImportaListinoCediToolStripMenuItem.Text = "Importa listino Ce.di."
        '
        'EsportaListinoToolStripMenuItem
        '
        Me.EsportaListinoToolStripMenuItem.Name = "EsportaListinoToolStripMenuItem"
        Me.EsportaListinoToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.EsportaListinoToolStripMenuItem.Text = "Esporta listino"
        '
        'ImportaListinoToolStripMenuItem
        '
        Me.ImportaListinoToolStripMenuItem.Name = "ImportaListinoToolStripMenuItem"
        Me.ImportaListinoToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.ImportaListinoToolStripMenuItem.Text = "Importa listino"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 70)
        Me.ToolStripSeparator6.Visible = False
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.varianti
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(52, 67)
        Me.ToolStripButton3.Text = "Varianti"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton3.ToolTipText = "Varianti"
        '
        'btnaddsottocat
        '
        Me.btnaddsottocat.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaddsottocat.Location = New System.Drawing.Point(423, 200)
        Me.btnaddsottocat.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnaddsottocat.Name = "btnaddsottocat"
        Me.btnaddsottocat.Size = New System.Drawing.Size(42, 35)
        Me.btnaddsottocat.TabIndex = 35
        Me.btnaddsottocat.UseVisualStyleBackColor = True
        Me.btnaddsottocat.Visible = False
        '
        'btnaggcat
        '
        Me.btnaggcat.Image = My.Resources.Resources._16if_doc_edit_42214
        Me.btnaggcat.Location = New System.Drawing.Point(423, 151)
        Me.btnaggcat.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnaggcat.Name = "btnaggcat"
        Me.btnaggcat.Size = New System.Drawing.Size(42, 35)
        Me.btnaggcat.TabIndex = 33
        Me.btnaggcat.UseVisualStyleBackColor = True
        Me.btnaggcat.Visible = False
        '
        'view_prodotti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(704, 742)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnaddsottocat)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbcategoria)
        Me.Controls.Add(Me.btnaggcat)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbsottocategoria)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "view_prodotti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Prodotti"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dtgriorspsian, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
