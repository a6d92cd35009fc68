Partial Class view_lista_intrastat
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_intrastat))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txttrimestre = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chktrim = New System.Windows.Forms.CheckBox()
        Me.chkraggruppa = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbaliquote = New System.Windows.Forms.ComboBox()
        Me.cmbsoggetti = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnfiltra = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbtipodoc = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btncercasoggetto = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtintra = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dtgrid_rag = New custom_grid()
        Me.doc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.piva = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tota = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fktipodoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rpov = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtgrid = New custom_grid()
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numero = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lettera = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sogg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Articolo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Nom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ncolli = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtalrd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtant = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkanag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.um = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.impnetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dtgrid_rag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txttrimestre)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.chktrim)
        Me.Panel1.Controls.Add(Me.chkraggruppa)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.cmbaliquote)
        Me.Panel1.Controls.Add(Me.cmbsoggetti)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.btnfiltra)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cmbtipodoc)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.btncercasoggetto)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtal)
        Me.Panel1.Controls.Add(Me.txtdal)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(602, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(252, 565)
        Me.Panel1.TabIndex = 1
        '
        'txttrimestre
        '
        Me.txttrimestre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txttrimestre.FormattingEnabled = True
        Me.txttrimestre.Items.AddRange(New Object() {"", "01", "02", "03", "04"})
        Me.txttrimestre.Location = New System.Drawing.Point(96, 250)
        Me.txttrimestre.Name = "txttrimestre"
        Me.txttrimestre.Size = New System.Drawing.Size(50, 21)
        Me.txttrimestre.TabIndex = 199
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(22, 253)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 198
        Me.Label6.Text = "Trimestre N.°"
        '
        'chktrim
        '
        Me.chktrim.AutoSize = True
        Me.chktrim.Location = New System.Drawing.Point(25, 227)
        Me.chktrim.Name = "chktrim"
        Me.chktrim.Size = New System.Drawing.Size(77, 17)
        Me.chktrim.TabIndex = 196
        Me.chktrim.Text = "Trimestrale"
        Me.chktrim.UseVisualStyleBackColor = True
        '
        'chkraggruppa
        '
        Me.chkraggruppa.AutoSize = True
        Me.chkraggruppa.Location = New System.Drawing.Point(25, 204)
        Me.chkraggruppa.Name = "chkraggruppa"
        Me.chkraggruppa.Size = New System.Drawing.Size(121, 17)
        Me.chkraggruppa.TabIndex = 195
        Me.chkraggruppa.Text = "Raggruppa per Intra"
        Me.chkraggruppa.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources._call
        Me.Button2.Location = New System.Drawing.Point(203, 19)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 35)
        Me.Button2.TabIndex = 194
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(9, 147)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 13)
        Me.Label20.TabIndex = 179
        Me.Label20.Text = "Aliq. Iva"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbaliquote
        '
        Me.cmbaliquote.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbaliquote.FormattingEnabled = True
        Me.cmbaliquote.Location = New System.Drawing.Point(9, 164)
        Me.cmbaliquote.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbaliquote.Name = "cmbaliquote"
        Me.cmbaliquote.Size = New System.Drawing.Size(219, 21)
        Me.cmbaliquote.TabIndex = 178
        '
        'cmbsoggetti
        '
        Me.cmbsoggetti.Location = New System.Drawing.Point(7, 126)
        Me.cmbsoggetti.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbsoggetti.Name = "cmbsoggetti"
        Me.cmbsoggetti.ReadOnly = True
        Me.cmbsoggetti.Size = New System.Drawing.Size(150, 20)
        Me.cmbsoggetti.TabIndex = 135
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.if_ic_undo_48px_352187
        Me.Button1.Location = New System.Drawing.Point(197, 123)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 28)
        Me.Button1.TabIndex = 134
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnfiltra
        '
        Me.btnfiltra.Image = My.Resources.Resources.cerca
        Me.btnfiltra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfiltra.Location = New System.Drawing.Point(151, 204)
        Me.btnfiltra.Margin = New System.Windows.Forms.Padding(2)
        Me.btnfiltra.Name = "btnfiltra"
        Me.btnfiltra.Size = New System.Drawing.Size(78, 46)
        Me.btnfiltra.TabIndex = 133
        Me.btnfiltra.Text = "Filtra"
        Me.btnfiltra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnfiltra.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 65)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(84, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Tipo documento"
        '
        'cmbtipodoc
        '
        Me.cmbtipodoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipodoc.FormattingEnabled = True
        Me.cmbtipodoc.Location = New System.Drawing.Point(7, 83)
        Me.cmbtipodoc.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbtipodoc.Name = "cmbtipodoc"
        Me.cmbtipodoc.Size = New System.Drawing.Size(192, 21)
        Me.cmbtipodoc.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 108)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Soggetti"
        '
        'btncercasoggetto
        '
        Me.btncercasoggetto.Image = My.Resources.Resources._16bin
        Me.btncercasoggetto.Location = New System.Drawing.Point(164, 123)
        Me.btncercasoggetto.Margin = New System.Windows.Forms.Padding(2)
        Me.btncercasoggetto.Name = "btncercasoggetto"
        Me.btncercasoggetto.Size = New System.Drawing.Size(32, 28)
        Me.btncercasoggetto.TabIndex = 19
        Me.btncercasoggetto.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(102, 7)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "al"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Dal"
        '
        'txtal
        '
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtal.Location = New System.Drawing.Point(105, 29)
        Me.txtal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(93, 20)
        Me.txtal.TabIndex = 5
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdal.Location = New System.Drawing.Point(7, 29)
        Me.txtdal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(94, 20)
        Me.txtdal.TabIndex = 4
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.txtintra, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(602, 55)
        Me.ToolStrip1.TabIndex = 31
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.excel1
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(98, 52)
        Me.ToolStripButton3.Text = "Esporta"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.print
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(99, 52)
        Me.ToolStripButton4.Text = "Stampa"
        Me.ToolStripButton4.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.expt
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(115, 52)
        Me.ToolStripButton1.Text = "Genera file"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(51, 52)
        Me.ToolStripLabel1.Text = "Numero"
        '
        'txtintra
        '
        Me.txtintra.Name = "txtintra"
        Me.txtintra.Size = New System.Drawing.Size(100, 55)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.salva
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(52, 52)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dtgrid_rag)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 55)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(602, 510)
        Me.Panel2.TabIndex = 33
        Me.Panel2.Visible = False
        '
        'dtgrid_rag
        '
        Me.dtgrid_rag.AllowUserToAddRows = False
        Me.dtgrid_rag.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid_rag.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgrid_rag.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid_rag.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid_rag.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid_rag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid_rag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.doc, Me.piva, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn9, Me.tota, Me.fktipodoc, Me.rpov})
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid_rag.DefaultCellStyle = DataGridViewCellStyle15
        Me.dtgrid_rag.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid_rag.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgrid_rag.Location = New System.Drawing.Point(0, 0)
        Me.dtgrid_rag.Margin = New System.Windows.Forms.Padding(2)
        Me.dtgrid_rag.Name = "dtgrid_rag"
        Me.dtgrid_rag.RowHeadersVisible = False
        Me.dtgrid_rag.RowTemplate.Height = 24
        Me.dtgrid_rag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dtgrid_rag.Size = New System.Drawing.Size(602, 455)
        Me.dtgrid_rag.TabIndex = 32
        '
        'doc
        '
        Me.doc.FillWeight = 80.0!
        Me.doc.HeaderText = "Documento"
        Me.doc.Name = "doc"
        '
        'piva
        '
        Me.piva.FillWeight = 60.0!
        Me.piva.HeaderText = "P.Iva"
        Me.piva.Name = "piva"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.FillWeight = 150.0!
        Me.DataGridViewTextBoxColumn4.HeaderText = "Soggetto"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.FillWeight = 120.0!
        Me.DataGridViewTextBoxColumn5.HeaderText = "Articolo"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.FillWeight = 60.0!
        Me.DataGridViewTextBoxColumn6.HeaderText = "Nomeclatura"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn9.FillWeight = 50.0!
        Me.DataGridViewTextBoxColumn9.HeaderText = "Qtà Netta"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'tota
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.NullValue = Nothing
        Me.tota.DefaultCellStyle = DataGridViewCellStyle16
        Me.tota.FillWeight = 50.0!
        Me.tota.HeaderText = "Totale"
        Me.tota.Name = "tota"
        '
        'fktipodoc
        '
        Me.fktipodoc.HeaderText = "fktipodoc"
        Me.fktipodoc.Name = "fktipodoc"
        Me.fktipodoc.Visible = False
        '
        'rpov
        '
        Me.rpov.HeaderText = "prov"
        Me.rpov.Name = "rpov"
        Me.rpov.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 455)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(602, 55)
        Me.Panel3.TabIndex = 33
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(602, 55)
        Me.Label5.TabIndex = 0
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.data, Me.numero, Me.lettera, Me.sogg, Me.Articolo, Me.Nom, Me.ncolli, Me.qtalrd, Me.qtant, Me.tot, Me.codi, Me.fkart, Me.fkanag, Me.um, Me.impnetto})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgrid.Location = New System.Drawing.Point(0, 55)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(602, 510)
        Me.dtgrid.TabIndex = 20
        '
        'data
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Format = "d"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.data.DefaultCellStyle = DataGridViewCellStyle9
        Me.data.FillWeight = 40.0!
        Me.data.HeaderText = "Data"
        Me.data.Name = "data"
        Me.data.ReadOnly = True
        '
        'numero
        '
        Me.numero.FillWeight = 30.0!
        Me.numero.HeaderText = "N°"
        Me.numero.Name = "numero"
        Me.numero.ReadOnly = True
        Me.numero.Visible = False
        '
        'lettera
        '
        Me.lettera.FillWeight = 20.0!
        Me.lettera.HeaderText = "Lett."
        Me.lettera.Name = "lettera"
        Me.lettera.ReadOnly = True
        Me.lettera.Visible = False
        '
        'sogg
        '
        Me.sogg.FillWeight = 150.0!
        Me.sogg.HeaderText = "Soggetto"
        Me.sogg.Name = "sogg"
        Me.sogg.ReadOnly = True
        '
        'Articolo
        '
        Me.Articolo.FillWeight = 120.0!
        Me.Articolo.HeaderText = "Articolo"
        Me.Articolo.Name = "Articolo"
        Me.Articolo.ReadOnly = True
        '
        'Nom
        '
        Me.Nom.FillWeight = 60.0!
        Me.Nom.HeaderText = "Nomeclatura"
        Me.Nom.Name = "Nom"
        Me.Nom.ReadOnly = True
        '
        'ncolli
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ncolli.DefaultCellStyle = DataGridViewCellStyle11
        Me.ncolli.FillWeight = 30.0!
        Me.ncolli.HeaderText = "Colli"
        Me.ncolli.Name = "ncolli"
        Me.ncolli.ReadOnly = True
        '
        'qtalrd
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.qtalrd.DefaultCellStyle = DataGridViewCellStyle12
        Me.qtalrd.FillWeight = 50.0!
        Me.qtalrd.HeaderText = "Qtà Lorda"
        Me.qtalrd.Name = "qtalrd"
        Me.qtalrd.ReadOnly = True
        '
        'qtant
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.qtant.DefaultCellStyle = DataGridViewCellStyle13
        Me.qtant.FillWeight = 50.0!
        Me.qtant.HeaderText = "Qtà Netta"
        Me.qtant.Name = "qtant"
        Me.qtant.ReadOnly = True
        '
        'tot
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        Me.tot.DefaultCellStyle = DataGridViewCellStyle14
        Me.tot.FillWeight = 60.0!
        Me.tot.HeaderText = "Prezzo"
        Me.tot.Name = "tot"
        Me.tot.ReadOnly = True
        '
        'codi
        '
        Me.codi.FillWeight = 40.0!
        Me.codi.HeaderText = "C.Iva"
        Me.codi.Name = "codi"
        Me.codi.ReadOnly = True
        '
        'fkart
        '
        Me.fkart.HeaderText = "fkart"
        Me.fkart.Name = "fkart"
        Me.fkart.ReadOnly = True
        Me.fkart.Visible = False
        '
        'fkanag
        '
        Me.fkanag.HeaderText = "fkanag"
        Me.fkanag.Name = "fkanag"
        Me.fkanag.ReadOnly = True
        Me.fkanag.Visible = False
        '
        'um
        '
        Me.um.HeaderText = "um"
        Me.um.Name = "um"
        Me.um.ReadOnly = True
        Me.um.Visible = False
        '
        'impnetto
        '
        Me.impnetto.HeaderText = "impnetto"
        Me.impnetto.Name = "impnetto"
        Me.impnetto.ReadOnly = True
        Me.impnetto.Visible = False
        '
        'view_lista_intrastat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(854, 565)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "view_lista_intrastat"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Intrastat Cessioni"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dtgrid_rag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
