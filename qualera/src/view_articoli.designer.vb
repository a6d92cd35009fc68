Partial Class view_articoli
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_articoli))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lnksoggetto = New System.Windows.Forms.LinkLabel()
        Me.tnkum = New System.Windows.Forms.LinkLabel()
        Me.txttipologia = New System.Windows.Forms.TextBox()
        Me.lnktipologia = New System.Windows.Forms.LinkLabel()
        Me.lnkoriginespecifica = New System.Windows.Forms.LinkLabel()
        Me.lnkorigine = New System.Windows.Forms.LinkLabel()
        Me.dtgriorspsian = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lnkcategoria = New System.Windows.Forms.LinkLabel()
        Me.lnkregistro = New System.Windows.Forms.LinkLabel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtdscmr = New System.Windows.Forms.TextBox()
        Me.txtnom = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtcodice = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtcodlotto = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtdescrzizione = New System.Windows.Forms.TextBox()
        Me.txtbarcode = New System.Windows.Forms.TextBox()
        Me.txtregistro = New System.Windows.Forms.TextBox()
        Me.txtcategoria = New System.Windows.Forms.TextBox()
        Me.txtorigine = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkef = New System.Windows.Forms.CheckBox()
        Me.chkprimasprem = New System.Windows.Forms.CheckBox()
        Me.chkbio = New System.Windows.Forms.CheckBox()
        Me.chkct = New System.Windows.Forms.CheckBox()
        Me.chkinconv = New System.Windows.Forms.CheckBox()
        Me.txtum = New System.Windows.Forms.TextBox()
        Me.chksian = New System.Windows.Forms.CheckBox()
        Me.txtfornitore = New System.Windows.Forms.TextBox()
        Me.txtannotazioni = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtaliquota = New System.Windows.Forms.TextBox()
        Me.lnkaliquote = New System.Windows.Forms.LinkLabel()
        Me.txtpzacq = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtscortamin = New System.Windows.Forms.TextBox()
        Me.txtriord = New System.Windows.Forms.TextBox()
        Me.txtpzvendnet = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkblocca = New System.Windows.Forms.CheckBox()
        Me.cmblistacq = New System.Windows.Forms.ComboBox()
        Me.dtgrid = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.denominazione = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iv = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lnkgeneraprezzi = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtpathimmagine = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lnkcaricaimmagine = New System.Windows.Forms.LinkLabel()
        Me.lnkeliminaimmagine = New System.Windows.Forms.LinkLabel()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbf2 = New System.Windows.Forms.RadioButton()
        Me.rbf5 = New System.Windows.Forms.RadioButton()
        Me.rbf3 = New System.Windows.Forms.RadioButton()
        Me.rbf4 = New System.Windows.Forms.RadioButton()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.Custom_grid2 = New qualera.custom_grid()
        Me.colore = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lnkscalarino = New System.Windows.Forms.LinkLabel()
        Me.txtscalarino = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlsnuovo = New System.Windows.Forms.ToolStripButton()
        Me.tlsdettagli = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlselimina = New System.Windows.Forms.ToolStripButton()
        Me.tlsricarica = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsfiltri = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsvarianti = New System.Windows.Forms.ToolStripButton()
        Me.tlspulisci = New System.Windows.Forms.ToolStripButton()
        Me.Custom_grid1 = New qualera.custom_grid()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.varieta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.um = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.barcco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.img = New System.Windows.Forms.DataGridViewImageColumn()
        Me.color = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.scalarino = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.articoloconcultivar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbbarcode = New System.Windows.Forms.RadioButton()
        Me.rbdescrizione = New System.Windows.Forms.RadioButton()
        Me.rbcodice = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcerca = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbfiniscono = New System.Windows.Forms.RadioButton()
        Me.rbinizia = New System.Windows.Forms.RadioButton()
        Me.rbcontengono = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlsindietro = New System.Windows.Forms.ToolStripButton()
        Me.tlsinserisci = New System.Windows.Forms.ToolStripButton()
        Me.tlsmodifica = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dtgriorspsian, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        CType(Me.Custom_grid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.Custom_grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 56)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(596, 527)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage1.Size = New System.Drawing.Size(588, 501)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Generale"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 72.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lnksoggetto, 0, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.tnkum, 0, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.txttipologia, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lnktipologia, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkoriginespecifica, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkorigine, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.dtgriorspsian, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkcategoria, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.lnkregistro, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 0, 13)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdscmr, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.txtnom, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.Label20, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label21, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.txtcodice, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtcodlotto, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtdescrzizione, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.txtbarcode, 1, 11)
        Me.TableLayoutPanel1.Controls.Add(Me.txtregistro, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.txtcategoria, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtorigine, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 4, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.txtum, 1, 10)
        Me.TableLayoutPanel1.Controls.Add(Me.chksian, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtfornitore, 1, 12)
        Me.TableLayoutPanel1.Controls.Add(Me.txtannotazioni, 1, 13)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 14
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(582, 497)
        Me.TableLayoutPanel1.TabIndex = 36
        '
        'lnksoggetto
        '
        Me.lnksoggetto.AutoSize = True
        Me.lnksoggetto.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnksoggetto.Location = New System.Drawing.Point(77, 360)
        Me.lnksoggetto.Name = "lnksoggetto"
        Me.lnksoggetto.Size = New System.Drawing.Size(50, 26)
        Me.lnksoggetto.TabIndex = 2
        Me.lnksoggetto.TabStop = True
        Me.lnksoggetto.Text = "Soggetto"
        '
        'tnkum
        '
        Me.tnkum.AutoSize = True
        Me.tnkum.Dock = System.Windows.Forms.DockStyle.Right
        Me.tnkum.Location = New System.Drawing.Point(104, 309)
        Me.tnkum.Name = "tnkum"
        Me.tnkum.Size = New System.Drawing.Size(23, 26)
        Me.tnkum.TabIndex = 2
        Me.tnkum.TabStop = True
        Me.tnkum.Text = "Um"
        '
        'txttipologia
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txttipologia, 2)
        Me.txttipologia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txttipologia.Location = New System.Drawing.Point(133, 286)
        Me.txttipologia.Name = "txttipologia"
        Me.txttipologia.ReadOnly = True
        Me.txttipologia.Size = New System.Drawing.Size(149, 20)
        Me.txttipologia.TabIndex = 8
        '
        'lnktipologia
        '
        Me.lnktipologia.AutoSize = True
        Me.lnktipologia.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnktipologia.Location = New System.Drawing.Point(77, 283)
        Me.lnktipologia.Name = "lnktipologia"
        Me.lnktipologia.Size = New System.Drawing.Size(50, 26)
        Me.lnktipologia.TabIndex = 2
        Me.lnktipologia.TabStop = True
        Me.lnktipologia.Text = "Tipologia"
        '
        'lnkoriginespecifica
        '
        Me.lnkoriginespecifica.AutoSize = True
        Me.lnkoriginespecifica.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkoriginespecifica.Location = New System.Drawing.Point(42, 203)
        Me.lnkoriginespecifica.Name = "lnkoriginespecifica"
        Me.lnkoriginespecifica.Size = New System.Drawing.Size(85, 80)
        Me.lnkoriginespecifica.TabIndex = 55
        Me.lnkoriginespecifica.TabStop = True
        Me.lnkoriginespecifica.Text = "Origine specifica"
        '
        'lnkorigine
        '
        Me.lnkorigine.AutoSize = True
        Me.lnkorigine.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkorigine.Location = New System.Drawing.Point(87, 177)
        Me.lnkorigine.Name = "lnkorigine"
        Me.lnkorigine.Size = New System.Drawing.Size(40, 26)
        Me.lnkorigine.TabIndex = 2
        Me.lnkorigine.TabStop = True
        Me.lnkorigine.Text = "Origine"
        '
        'dtgriorspsian
        '
        Me.dtgriorspsian.AllowUserToAddRows = False
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgriorspsian.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dtgriorspsian.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgriorspsian.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgriorspsian.BackgroundColor = System.Drawing.Color.White
        Me.dtgriorspsian.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgriorspsian.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.TableLayoutPanel1.SetColumnSpan(Me.dtgriorspsian, 2)
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgriorspsian.DefaultCellStyle = DataGridViewCellStyle13
        Me.dtgriorspsian.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgriorspsian.GridColor = System.Drawing.Color.White
        Me.dtgriorspsian.Location = New System.Drawing.Point(133, 205)
        Me.dtgriorspsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgriorspsian.Name = "dtgriorspsian"
        Me.dtgriorspsian.ReadOnly = True
        Me.dtgriorspsian.RowHeadersVisible = False
        Me.dtgriorspsian.RowTemplate.Height = 24
        Me.dtgriorspsian.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgriorspsian.Size = New System.Drawing.Size(446, 76)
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
        Me.DataGridViewTextBoxColumn2.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'lnkcategoria
        '
        Me.lnkcategoria.AutoSize = True
        Me.lnkcategoria.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkcategoria.Location = New System.Drawing.Point(75, 151)
        Me.lnkcategoria.Name = "lnkcategoria"
        Me.lnkcategoria.Size = New System.Drawing.Size(52, 26)
        Me.lnkcategoria.TabIndex = 2
        Me.lnkcategoria.TabStop = True
        Me.lnkcategoria.Text = "Categoria"
        '
        'lnkregistro
        '
        Me.lnkregistro.AutoSize = True
        Me.lnkregistro.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkregistro.Location = New System.Drawing.Point(81, 125)
        Me.lnkregistro.Name = "lnkregistro"
        Me.lnkregistro.Size = New System.Drawing.Size(46, 26)
        Me.lnkregistro.TabIndex = 2
        Me.lnkregistro.TabStop = True
        Me.lnkregistro.Text = "Registro"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label11.Location = New System.Drawing.Point(97, 386)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 111)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Note"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtdscmr
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtdscmr, 4)
        Me.txtdscmr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdscmr.Location = New System.Drawing.Point(133, 102)
        Me.txtdscmr.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtdscmr.Name = "txtdscmr"
        Me.txtdscmr.Size = New System.Drawing.Size(446, 20)
        Me.txtdscmr.TabIndex = 4
        '
        'txtnom
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtnom, 2)
        Me.txtnom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtnom.Location = New System.Drawing.Point(133, 53)
        Me.txtnom.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.txtnom.Name = "txtnom"
        Me.txtnom.Size = New System.Drawing.Size(149, 20)
        Me.txtnom.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(3, 335)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 25)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Barcode"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label20
        '
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label20.Location = New System.Drawing.Point(3, 100)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(124, 25)
        Me.Label20.TabIndex = 56
        Me.Label20.Text = "Descrizione cmr"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label1.Location = New System.Drawing.Point(87, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Codice"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label21.Location = New System.Drawing.Point(40, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(87, 25)
        Me.Label21.TabIndex = 57
        Me.Label21.Text = "Nomecl. Intrastat"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtcodice
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtcodice, 2)
        Me.txtcodice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcodice.Location = New System.Drawing.Point(133, 3)
        Me.txtcodice.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.txtcodice.Name = "txtcodice"
        Me.txtcodice.Size = New System.Drawing.Size(149, 20)
        Me.txtcodice.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label19.Location = New System.Drawing.Point(64, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(63, 25)
        Me.Label19.TabIndex = 48
        Me.Label19.Text = "Codice lotto"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtcodlotto
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtcodlotto, 2)
        Me.txtcodlotto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcodlotto.Location = New System.Drawing.Point(133, 28)
        Me.txtcodlotto.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.txtcodlotto.Name = "txtcodlotto"
        Me.txtcodlotto.Size = New System.Drawing.Size(149, 20)
        Me.txtcodlotto.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label2.Location = New System.Drawing.Point(65, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 25)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Descrizione"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtdescrzizione
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtdescrzizione, 4)
        Me.txtdescrzizione.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtdescrzizione.Location = New System.Drawing.Point(133, 78)
        Me.txtdescrzizione.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.txtdescrzizione.Name = "txtdescrzizione"
        Me.txtdescrzizione.Size = New System.Drawing.Size(446, 20)
        Me.txtdescrzizione.TabIndex = 3
        '
        'txtbarcode
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtbarcode, 2)
        Me.txtbarcode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtbarcode.Location = New System.Drawing.Point(133, 338)
        Me.txtbarcode.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.txtbarcode.Name = "txtbarcode"
        Me.txtbarcode.Size = New System.Drawing.Size(149, 20)
        Me.txtbarcode.TabIndex = 10
        '
        'txtregistro
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtregistro, 2)
        Me.txtregistro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtregistro.Location = New System.Drawing.Point(133, 128)
        Me.txtregistro.Name = "txtregistro"
        Me.txtregistro.ReadOnly = True
        Me.txtregistro.Size = New System.Drawing.Size(149, 20)
        Me.txtregistro.TabIndex = 5
        '
        'txtcategoria
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtcategoria, 3)
        Me.txtcategoria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcategoria.Location = New System.Drawing.Point(133, 154)
        Me.txtcategoria.Name = "txtcategoria"
        Me.txtcategoria.ReadOnly = True
        Me.txtcategoria.Size = New System.Drawing.Size(446, 20)
        Me.txtcategoria.TabIndex = 6
        '
        'txtorigine
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtorigine, 4)
        Me.txtorigine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtorigine.Location = New System.Drawing.Point(133, 180)
        Me.txtorigine.Name = "txtorigine"
        Me.txtorigine.ReadOnly = True
        Me.txtorigine.Size = New System.Drawing.Size(446, 20)
        Me.txtorigine.TabIndex = 7
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel3.Controls.Add(Me.chkef, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.chkprimasprem, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.chkbio, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.chkct, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.chkinconv, 0, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(585, 206)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1, 74)
        Me.TableLayoutPanel3.TabIndex = 55
        '
        'chkef
        '
        Me.chkef.AutoSize = True
        Me.chkef.Location = New System.Drawing.Point(3, 23)
        Me.chkef.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkef.Name = "chkef"
        Me.chkef.Size = New System.Drawing.Size(69, 17)
        Me.chkef.TabIndex = 43
        Me.chkef.Text = "E.Freddo"
        Me.chkef.UseVisualStyleBackColor = True
        '
        'chkprimasprem
        '
        Me.chkprimasprem.AutoSize = True
        Me.chkprimasprem.Location = New System.Drawing.Point(3, 2)
        Me.chkprimasprem.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkprimasprem.Name = "chkprimasprem"
        Me.chkprimasprem.Size = New System.Drawing.Size(69, 17)
        Me.chkprimasprem.TabIndex = 42
        Me.chkprimasprem.Text = "P.Sprem."
        Me.chkprimasprem.UseVisualStyleBackColor = True
        '
        'chkbio
        '
        Me.chkbio.AutoSize = True
        Me.chkbio.Location = New System.Drawing.Point(78, 23)
        Me.chkbio.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkbio.Name = "chkbio"
        Me.chkbio.Size = New System.Drawing.Size(69, 17)
        Me.chkbio.TabIndex = 44
        Me.chkbio.Text = "Biologico"
        Me.chkbio.UseVisualStyleBackColor = True
        '
        'chkct
        '
        Me.chkct.AutoSize = True
        Me.chkct.Location = New System.Drawing.Point(78, 2)
        Me.chkct.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkct.Name = "chkct"
        Me.chkct.Size = New System.Drawing.Size(76, 17)
        Me.chkct.TabIndex = 52
        Me.chkct.Text = "Conto terzi"
        Me.chkct.UseVisualStyleBackColor = True
        '
        'chkinconv
        '
        Me.chkinconv.AutoSize = True
        Me.TableLayoutPanel3.SetColumnSpan(Me.chkinconv, 2)
        Me.chkinconv.Location = New System.Drawing.Point(3, 44)
        Me.chkinconv.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkinconv.Name = "chkinconv"
        Me.chkinconv.Size = New System.Drawing.Size(100, 17)
        Me.chkinconv.TabIndex = 53
        Me.chkinconv.Text = "In Convenzione"
        Me.chkinconv.UseVisualStyleBackColor = True
        '
        'txtum
        '
        Me.txtum.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtum.Location = New System.Drawing.Point(133, 312)
        Me.txtum.Name = "txtum"
        Me.txtum.ReadOnly = True
        Me.txtum.Size = New System.Drawing.Size(77, 20)
        Me.txtum.TabIndex = 9
        '
        'chksian
        '
        Me.chksian.AutoSize = True
        Me.chksian.Location = New System.Drawing.Point(288, 6)
        Me.chksian.Margin = New System.Windows.Forms.Padding(3, 6, 3, 2)
        Me.chksian.Name = "chksian"
        Me.chksian.Size = New System.Drawing.Size(69, 17)
        Me.chksian.TabIndex = 55
        Me.chksian.Text = "Usa Sian"
        Me.chksian.UseVisualStyleBackColor = True
        '
        'txtfornitore
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtfornitore, 3)
        Me.txtfornitore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtfornitore.Location = New System.Drawing.Point(133, 363)
        Me.txtfornitore.Name = "txtfornitore"
        Me.txtfornitore.ReadOnly = True
        Me.txtfornitore.Size = New System.Drawing.Size(446, 20)
        Me.txtfornitore.TabIndex = 11
        '
        'txtannotazioni
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtannotazioni, 3)
        Me.txtannotazioni.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtannotazioni.Location = New System.Drawing.Point(133, 388)
        Me.txtannotazioni.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtannotazioni.Multiline = True
        Me.txtannotazioni.Name = "txtannotazioni"
        Me.txtannotazioni.Size = New System.Drawing.Size(446, 107)
        Me.txtannotazioni.TabIndex = 12
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage2.Size = New System.Drawing.Size(588, 501)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Listino prezzi"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 97.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.txtaliquota, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lnkaliquote, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtpzacq, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtscortamin, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.txtriord, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtpzvendnet, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.chkblocca, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.cmblistacq, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.dtgrid, 1, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lnkgeneraprezzi, 0, 6)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 5)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 7
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(582, 497)
        Me.TableLayoutPanel2.TabIndex = 40
        '
        'txtaliquota
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.txtaliquota, 2)
        Me.txtaliquota.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtaliquota.Location = New System.Drawing.Point(130, 55)
        Me.txtaliquota.Multiline = True
        Me.txtaliquota.Name = "txtaliquota"
        Me.txtaliquota.ReadOnly = True
        Me.txtaliquota.Size = New System.Drawing.Size(449, 38)
        Me.txtaliquota.TabIndex = 59
        '
        'lnkaliquote
        '
        Me.lnkaliquote.AutoSize = True
        Me.lnkaliquote.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkaliquote.Location = New System.Drawing.Point(61, 52)
        Me.lnkaliquote.Name = "lnkaliquote"
        Me.lnkaliquote.Size = New System.Drawing.Size(63, 44)
        Me.lnkaliquote.TabIndex = 59
        Me.lnkaliquote.TabStop = True
        Me.lnkaliquote.Text = "Aliquota Iva"
        '
        'txtpzacq
        '
        Me.txtpzacq.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpzacq.Location = New System.Drawing.Point(130, 3)
        Me.txtpzacq.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.txtpzacq.Name = "txtpzacq"
        Me.txtpzacq.Size = New System.Drawing.Size(91, 20)
        Me.txtpzacq.TabIndex = 13
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label9.Location = New System.Drawing.Point(78, 121)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 25)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Riordino"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtscortamin
        '
        Me.txtscortamin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtscortamin.Location = New System.Drawing.Point(130, 99)
        Me.txtscortamin.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.txtscortamin.Name = "txtscortamin"
        Me.txtscortamin.Size = New System.Drawing.Size(91, 20)
        Me.txtscortamin.TabIndex = 16
        '
        'txtriord
        '
        Me.txtriord.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtriord.Location = New System.Drawing.Point(130, 124)
        Me.txtriord.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.txtriord.Name = "txtriord"
        Me.txtriord.Size = New System.Drawing.Size(91, 20)
        Me.txtriord.TabIndex = 17
        '
        'txtpzvendnet
        '
        Me.txtpzvendnet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpzvendnet.Location = New System.Drawing.Point(130, 28)
        Me.txtpzvendnet.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.txtpzvendnet.Name = "txtpzvendnet"
        Me.txtpzvendnet.Size = New System.Drawing.Size(91, 20)
        Me.txtpzvendnet.TabIndex = 14
        Me.txtpzvendnet.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label8.Location = New System.Drawing.Point(64, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 25)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Scorta min."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label13.Location = New System.Drawing.Point(47, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 27)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Prezzo vendita"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label13.Visible = False
        '
        'chkblocca
        '
        Me.chkblocca.AutoSize = True
        Me.chkblocca.Location = New System.Drawing.Point(227, 33)
        Me.chkblocca.Margin = New System.Windows.Forms.Padding(3, 8, 3, 2)
        Me.chkblocca.Name = "chkblocca"
        Me.chkblocca.Size = New System.Drawing.Size(93, 17)
        Me.chkblocca.TabIndex = 14
        Me.chkblocca.Text = "Blocca prezzo"
        Me.chkblocca.UseVisualStyleBackColor = True
        Me.chkblocca.Visible = False
        '
        'cmblistacq
        '
        Me.cmblistacq.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmblistacq.FormattingEnabled = True
        Me.cmblistacq.Location = New System.Drawing.Point(130, 149)
        Me.cmblistacq.Name = "cmblistacq"
        Me.cmblistacq.Size = New System.Drawing.Size(91, 21)
        Me.cmblistacq.TabIndex = 44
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.denominazione, Me.prezzo, Me.Iv})
        Me.TableLayoutPanel2.SetColumnSpan(Me.dtgrid, 2)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.White
        Me.dtgrid.Location = New System.Drawing.Point(130, 175)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid.Size = New System.Drawing.Size(449, 320)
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
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.denominazione.DefaultCellStyle = DataGridViewCellStyle3
        Me.denominazione.FillWeight = 30.0!
        Me.denominazione.HeaderText = "Ricarico"
        Me.denominazione.Name = "denominazione"
        Me.denominazione.ReadOnly = True
        '
        'prezzo
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.NullValue = Nothing
        Me.prezzo.DefaultCellStyle = DataGridViewCellStyle4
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
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label4.Location = New System.Drawing.Point(31, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 25)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "Prezzo di acquisto"
        '
        'lnkgeneraprezzi
        '
        Me.lnkgeneraprezzi.AutoSize = True
        Me.lnkgeneraprezzi.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkgeneraprezzi.Location = New System.Drawing.Point(3, 173)
        Me.lnkgeneraprezzi.Name = "lnkgeneraprezzi"
        Me.lnkgeneraprezzi.Size = New System.Drawing.Size(121, 324)
        Me.lnkgeneraprezzi.TabIndex = 61
        Me.lnkgeneraprezzi.TabStop = True
        Me.lnkgeneraprezzi.Text = "Genera prezzi di vendita"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label5.Location = New System.Drawing.Point(29, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 27)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "Cod. List. Acquisto"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(588, 501)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Immagine"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 264.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 318.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.txtpathimmagine, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label24, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label23, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.PictureBox1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 1, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(582, 218)
        Me.TableLayoutPanel4.TabIndex = 5
        '
        'txtpathimmagine
        '
        Me.TableLayoutPanel4.SetColumnSpan(Me.txtpathimmagine, 2)
        Me.txtpathimmagine.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpathimmagine.Location = New System.Drawing.Point(3, 182)
        Me.txtpathimmagine.Name = "txtpathimmagine"
        Me.txtpathimmagine.ReadOnly = True
        Me.txtpathimmagine.Size = New System.Drawing.Size(576, 20)
        Me.txtpathimmagine.TabIndex = 6
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Location = New System.Drawing.Point(3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(258, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "184 x 184"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label23, 2)
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Location = New System.Drawing.Point(3, 205)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(576, 13)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "Caricare immagini con formato .png"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(3, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(258, 160)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel5.Controls.Add(Me.lnkcaricaimmagine, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lnkeliminaimmagine, 0, 1)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(267, 16)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(121, 56)
        Me.TableLayoutPanel5.TabIndex = 6
        '
        'lnkcaricaimmagine
        '
        Me.lnkcaricaimmagine.AutoSize = True
        Me.lnkcaricaimmagine.Location = New System.Drawing.Point(3, 0)
        Me.lnkcaricaimmagine.Name = "lnkcaricaimmagine"
        Me.lnkcaricaimmagine.Size = New System.Drawing.Size(85, 13)
        Me.lnkcaricaimmagine.TabIndex = 1
        Me.lnkcaricaimmagine.TabStop = True
        Me.lnkcaricaimmagine.Text = "Carica Immagine"
        '
        'lnkeliminaimmagine
        '
        Me.lnkeliminaimmagine.AutoSize = True
        Me.lnkeliminaimmagine.Location = New System.Drawing.Point(3, 16)
        Me.lnkeliminaimmagine.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.lnkeliminaimmagine.Name = "lnkeliminaimmagine"
        Me.lnkeliminaimmagine.Size = New System.Drawing.Size(88, 13)
        Me.lnkeliminaimmagine.TabIndex = 2
        Me.lnkeliminaimmagine.TabStop = True
        Me.lnkeliminaimmagine.Text = "Elimina Immagine"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(588, 501)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Impostazioni"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel6.Controls.Add(Me.rbf2, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.rbf5, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.rbf3, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.rbf4, 2, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(582, 30)
        Me.TableLayoutPanel6.TabIndex = 4
        '
        'rbf2
        '
        Me.rbf2.AutoSize = True
        Me.rbf2.Location = New System.Drawing.Point(3, 3)
        Me.rbf2.Name = "rbf2"
        Me.rbf2.Size = New System.Drawing.Size(37, 17)
        Me.rbf2.TabIndex = 0
        Me.rbf2.TabStop = True
        Me.rbf2.Text = "F2"
        Me.rbf2.UseVisualStyleBackColor = True
        '
        'rbf5
        '
        Me.rbf5.AutoSize = True
        Me.rbf5.Location = New System.Drawing.Point(132, 3)
        Me.rbf5.Name = "rbf5"
        Me.rbf5.Size = New System.Drawing.Size(37, 17)
        Me.rbf5.TabIndex = 3
        Me.rbf5.TabStop = True
        Me.rbf5.Text = "F5"
        Me.rbf5.UseVisualStyleBackColor = True
        '
        'rbf3
        '
        Me.rbf3.AutoSize = True
        Me.rbf3.Location = New System.Drawing.Point(46, 3)
        Me.rbf3.Name = "rbf3"
        Me.rbf3.Size = New System.Drawing.Size(37, 17)
        Me.rbf3.TabIndex = 1
        Me.rbf3.TabStop = True
        Me.rbf3.Text = "F3"
        Me.rbf3.UseVisualStyleBackColor = True
        '
        'rbf4
        '
        Me.rbf4.AutoSize = True
        Me.rbf4.Location = New System.Drawing.Point(89, 3)
        Me.rbf4.Name = "rbf4"
        Me.rbf4.Size = New System.Drawing.Size(37, 17)
        Me.rbf4.TabIndex = 2
        Me.rbf4.TabStop = True
        Me.rbf4.Text = "F4"
        Me.rbf4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel12)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(588, 501)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Taglie e Colori"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 2
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.Custom_grid2, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.lnkscalarino, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.txtscalarino, 1, 0)
        Me.TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(582, 229)
        Me.TableLayoutPanel12.TabIndex = 0
        '
        'Custom_grid2
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Custom_grid2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.Custom_grid2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Custom_grid2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Custom_grid2.BackgroundColor = System.Drawing.Color.White
        Me.Custom_grid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Custom_grid2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colore})
        Me.TableLayoutPanel12.SetColumnSpan(Me.Custom_grid2, 2)
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Custom_grid2.DefaultCellStyle = DataGridViewCellStyle6
        Me.Custom_grid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Custom_grid2.GridColor = System.Drawing.Color.LightGray
        Me.Custom_grid2.Location = New System.Drawing.Point(3, 28)
        Me.Custom_grid2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Custom_grid2.Name = "Custom_grid2"
        Me.Custom_grid2.RowHeadersVisible = False
        Me.Custom_grid2.RowTemplate.Height = 24
        Me.Custom_grid2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Custom_grid2.Size = New System.Drawing.Size(576, 199)
        Me.Custom_grid2.TabIndex = 29
        '
        'colore
        '
        Me.colore.HeaderText = "Colore"
        Me.colore.Name = "colore"
        '
        'lnkscalarino
        '
        Me.lnkscalarino.AutoSize = True
        Me.lnkscalarino.Dock = System.Windows.Forms.DockStyle.Right
        Me.lnkscalarino.Location = New System.Drawing.Point(3, 0)
        Me.lnkscalarino.Name = "lnkscalarino"
        Me.lnkscalarino.Size = New System.Drawing.Size(51, 26)
        Me.lnkscalarino.TabIndex = 0
        Me.lnkscalarino.TabStop = True
        Me.lnkscalarino.Text = "Scalarino"
        '
        'txtscalarino
        '
        Me.txtscalarino.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtscalarino.Location = New System.Drawing.Point(60, 3)
        Me.txtscalarino.Name = "txtscalarino"
        Me.txtscalarino.ReadOnly = True
        Me.txtscalarino.Size = New System.Drawing.Size(519, 20)
        Me.txtscalarino.TabIndex = 30
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.Custom_grid1, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel8, 0, 1)
        Me.TableLayoutPanel7.Location = New System.Drawing.Point(632, 90)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 3
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(639, 437)
        Me.TableLayoutPanel7.TabIndex = 2
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsnuovo, Me.tlsdettagli, Me.ToolStripSeparator1, Me.tlselimina, Me.tlsricarica, Me.ToolStripSeparator2, Me.tlsfiltri, Me.ToolStripSeparator3, Me.tlsvarianti, Me.tlspulisci})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(639, 54)
        Me.ToolStrip1.TabIndex = 25
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlsnuovo
        '
        Me.tlsnuovo.Image = Global.qualera.My.Resources.Resources.add132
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
        Me.tlsdettagli.Image = Global.qualera.My.Resources.Resources.edit32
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
        Me.tlselimina.Image = Global.qualera.My.Resources.Resources.if_delete_outline_216169
        Me.tlselimina.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlselimina.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlselimina.Name = "tlselimina"
        Me.tlselimina.Size = New System.Drawing.Size(50, 51)
        Me.tlselimina.Text = "Elimina"
        Me.tlselimina.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlsricarica
        '
        Me.tlsricarica.Image = Global.qualera.My.Resources.Resources.refresh
        Me.tlsricarica.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsricarica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsricarica.Name = "tlsricarica"
        Me.tlsricarica.Size = New System.Drawing.Size(60, 51)
        Me.tlsricarica.Text = "Aggiorna"
        Me.tlsricarica.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'tlsfiltri
        '
        Me.tlsfiltri.Image = Global.qualera.My.Resources.Resources.filtro
        Me.tlsfiltri.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsfiltri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsfiltri.Name = "tlsfiltri"
        Me.tlsfiltri.Size = New System.Drawing.Size(36, 51)
        Me.tlsfiltri.Text = "Filtri"
        Me.tlsfiltri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 54)
        '
        'tlsvarianti
        '
        Me.tlsvarianti.Image = Global.qualera.My.Resources.Resources.if_barcode_363078
        Me.tlsvarianti.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsvarianti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsvarianti.Name = "tlsvarianti"
        Me.tlsvarianti.Size = New System.Drawing.Size(54, 51)
        Me.tlsvarianti.Text = "Barcode"
        Me.tlsvarianti.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlspulisci
        '
        Me.tlspulisci.Image = Global.qualera.My.Resources.Resources.annull44a
        Me.tlspulisci.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlspulisci.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlspulisci.Name = "tlspulisci"
        Me.tlspulisci.Size = New System.Drawing.Size(52, 51)
        Me.tlspulisci.Text = "Annulla"
        Me.tlspulisci.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Custom_grid1
        '
        Me.Custom_grid1.AllowUserToAddRows = False
        Me.Custom_grid1.AllowUserToDeleteRows = False
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Custom_grid1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle18
        Me.Custom_grid1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Custom_grid1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Custom_grid1.BackgroundColor = System.Drawing.Color.White
        Me.Custom_grid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Custom_grid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.varieta, Me.um, Me.barcco, Me.img, Me.color, Me.scalarino, Me.articoloconcultivar})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Custom_grid1.DefaultCellStyle = DataGridViewCellStyle8
        Me.Custom_grid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Custom_grid1.GridColor = System.Drawing.Color.Gainsboro
        Me.Custom_grid1.Location = New System.Drawing.Point(3, 127)
        Me.Custom_grid1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Custom_grid1.Name = "Custom_grid1"
        Me.Custom_grid1.ReadOnly = True
        Me.Custom_grid1.RowHeadersVisible = False
        Me.Custom_grid1.RowTemplate.Height = 24
        Me.Custom_grid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.Custom_grid1.Size = New System.Drawing.Size(633, 308)
        Me.Custom_grid1.TabIndex = 2
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "id"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.FillWeight = 40.0!
        Me.DataGridViewTextBoxColumn4.HeaderText = "Codice"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.FillWeight = 150.0!
        Me.DataGridViewTextBoxColumn5.HeaderText = "Descrizione"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'varieta
        '
        Me.varieta.FillWeight = 50.0!
        Me.varieta.HeaderText = "Tipologia"
        Me.varieta.Name = "varieta"
        Me.varieta.ReadOnly = True
        '
        'um
        '
        Me.um.FillWeight = 30.0!
        Me.um.HeaderText = "Um"
        Me.um.Name = "um"
        Me.um.ReadOnly = True
        '
        'barcco
        '
        Me.barcco.FillWeight = 120.0!
        Me.barcco.HeaderText = "Aliquota"
        Me.barcco.Name = "barcco"
        Me.barcco.ReadOnly = True
        '
        'img
        '
        Me.img.HeaderText = "Immagine"
        Me.img.Name = "img"
        Me.img.ReadOnly = True
        Me.img.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.img.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'color
        '
        Me.color.HeaderText = "color"
        Me.color.Name = "color"
        Me.color.ReadOnly = True
        Me.color.Visible = False
        '
        'scalarino
        '
        Me.scalarino.HeaderText = "scalarino"
        Me.scalarino.Name = "scalarino"
        Me.scalarino.ReadOnly = True
        Me.scalarino.Visible = False
        '
        'articoloconcultivar
        '
        Me.articoloconcultivar.HeaderText = "articoloconcultivar"
        Me.articoloconcultivar.Name = "articoloconcultivar"
        Me.articoloconcultivar.ReadOnly = True
        Me.articoloconcultivar.Visible = False
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 3
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel9, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.txtcerca, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel10, 2, 0)
        Me.TableLayoutPanel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(3, 57)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 2
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(633, 65)
        Me.TableLayoutPanel8.TabIndex = 63
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 4
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 62.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.rbbarcode, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.rbdescrizione, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.rbcodice, 0, 0)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(44, 35)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(279, 27)
        Me.TableLayoutPanel9.TabIndex = 138
        '
        'rbbarcode
        '
        Me.rbbarcode.AutoSize = True
        Me.rbbarcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbbarcode.Location = New System.Drawing.Point(151, 2)
        Me.rbbarcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbbarcode.Name = "rbbarcode"
        Me.rbbarcode.Size = New System.Drawing.Size(63, 17)
        Me.rbbarcode.TabIndex = 4
        Me.rbbarcode.TabStop = True
        Me.rbbarcode.Text = "barcode"
        Me.rbbarcode.UseVisualStyleBackColor = True
        '
        'rbdescrizione
        '
        Me.rbdescrizione.AutoSize = True
        Me.rbdescrizione.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbdescrizione.Location = New System.Drawing.Point(66, 2)
        Me.rbdescrizione.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbdescrizione.Name = "rbdescrizione"
        Me.rbdescrizione.Size = New System.Drawing.Size(79, 17)
        Me.rbdescrizione.TabIndex = 3
        Me.rbdescrizione.TabStop = True
        Me.rbdescrizione.Text = "Descrizione"
        Me.rbdescrizione.UseVisualStyleBackColor = True
        '
        'rbcodice
        '
        Me.rbcodice.AutoSize = True
        Me.rbcodice.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcodice.Location = New System.Drawing.Point(3, 2)
        Me.rbcodice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbcodice.Name = "rbcodice"
        Me.rbcodice.Size = New System.Drawing.Size(57, 17)
        Me.rbcodice.TabIndex = 2
        Me.rbcodice.TabStop = True
        Me.rbcodice.Text = "Codice"
        Me.rbcodice.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 32)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Cerca"
        '
        'txtcerca
        '
        Me.txtcerca.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcerca.Location = New System.Drawing.Point(44, 3)
        Me.txtcerca.Name = "txtcerca"
        Me.txtcerca.Size = New System.Drawing.Size(493, 20)
        Me.txtcerca.TabIndex = 1
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.rbfiniscono, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.rbinizia, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.rbcontengono, 0, 1)
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(543, 3)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 3
        Me.TableLayoutPanel8.SetRowSpan(Me.TableLayoutPanel10, 2)
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(87, 58)
        Me.TableLayoutPanel10.TabIndex = 137
        '
        'rbfiniscono
        '
        Me.rbfiniscono.AutoSize = True
        Me.rbfiniscono.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbfiniscono.Location = New System.Drawing.Point(3, 40)
        Me.rbfiniscono.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbfiniscono.Name = "rbfiniscono"
        Me.rbfiniscono.Size = New System.Drawing.Size(57, 16)
        Me.rbfiniscono.TabIndex = 7
        Me.rbfiniscono.Text = "Finisce"
        Me.rbfiniscono.UseVisualStyleBackColor = True
        '
        'rbinizia
        '
        Me.rbinizia.AutoSize = True
        Me.rbinizia.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbinizia.Location = New System.Drawing.Point(3, 2)
        Me.rbinizia.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbinizia.Name = "rbinizia"
        Me.rbinizia.Size = New System.Drawing.Size(49, 15)
        Me.rbinizia.TabIndex = 5
        Me.rbinizia.Text = "Inizia"
        Me.rbinizia.UseVisualStyleBackColor = True
        '
        'rbcontengono
        '
        Me.rbcontengono.AutoSize = True
        Me.rbcontengono.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcontengono.Location = New System.Drawing.Point(3, 21)
        Me.rbcontengono.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbcontengono.Name = "rbcontengono"
        Me.rbcontengono.Size = New System.Drawing.Size(67, 15)
        Me.rbcontengono.TabIndex = 6
        Me.rbcontengono.Text = "Contiene"
        Me.rbcontengono.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.ColumnCount = 1
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(602, 585)
        Me.TableLayoutPanel11.TabIndex = 3
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlsindietro, Me.tlsinserisci, Me.tlsmodifica})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(602, 54)
        Me.ToolStrip2.TabIndex = 43
        '
        'tlsindietro
        '
        Me.tlsindietro.Image = Global.qualera.My.Resources.Resources.indietr32
        Me.tlsindietro.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsindietro.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsindietro.Name = "tlsindietro"
        Me.tlsindietro.Size = New System.Drawing.Size(52, 51)
        Me.tlsindietro.Text = "Indietro"
        Me.tlsindietro.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlsinserisci
        '
        Me.tlsinserisci.Image = Global.qualera.My.Resources.Resources.if_save_16088231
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
        Me.tlsmodifica.Image = Global.qualera.My.Resources.Resources.if_save_16088231
        Me.tlsmodifica.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tlsmodifica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsmodifica.Name = "tlsmodifica"
        Me.tlsmodifica.Size = New System.Drawing.Size(60, 51)
        Me.tlsmodifica.Text = "Aggiorna"
        Me.tlsmodifica.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlsmodifica.Visible = False
        '
        'view_articoli
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1307, 750)
        Me.Controls.Add(Me.TableLayoutPanel11)
        Me.Controls.Add(Me.TableLayoutPanel7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_articoli"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Articoli"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dtgriorspsian, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        CType(Me.Custom_grid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Custom_grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
