Partial Class view_lista_recipienti
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_recipienti))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.chkdismessi = New System.Windows.Forms.CheckBox()
        Me.txtora = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkordanno = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtdtop = New System.Windows.Forms.DateTimePicker()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.chkgiac = New System.Windows.Forms.CheckBox()
        Me.chkvismovimenti = New System.Windows.Forms.CheckBox()
        Me.txtcerca = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkincv = New System.Windows.Forms.CheckBox()
        Me.chkct = New System.Windows.Forms.CheckBox()
        Me.chklavorazione = New System.Windows.Forms.CheckBox()
        Me.cmbcultivar = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkbio = New System.Windows.Forms.CheckBox()
        Me.chkef = New System.Windows.Forms.CheckBox()
        Me.chkprimasprem = New System.Windows.Forms.CheckBox()
        Me.dtgriorspsian = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnorspec = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmborsian = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbcatsian = New System.Windows.Forms.ComboBox()
        Me.btnfiltra = New System.Windows.Forms.Button()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbltot = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkordcaus = New System.Windows.Forms.CheckBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TravasaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeclassaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RimuoviAnnataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.dtgrid = New qualera.custom_grid()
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
        Me.rec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rec1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.Scarico = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.pz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prezzo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ltcf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.anno = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.nomc = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.annoes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.note = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkanag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.dtgriorspsian, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtgridmovimenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.chkdismessi)
        Me.Panel1.Controls.Add(Me.txtora)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.chkordanno)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.txtdtop)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtdal)
        Me.Panel1.Controls.Add(Me.chkgiac)
        Me.Panel1.Controls.Add(Me.chkvismovimenti)
        Me.Panel1.Controls.Add(Me.txtcerca)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.chkincv)
        Me.Panel1.Controls.Add(Me.chkct)
        Me.Panel1.Controls.Add(Me.chklavorazione)
        Me.Panel1.Controls.Add(Me.cmbcultivar)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.chkbio)
        Me.Panel1.Controls.Add(Me.chkef)
        Me.Panel1.Controls.Add(Me.chkprimasprem)
        Me.Panel1.Controls.Add(Me.dtgriorspsian)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.btnorspec)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.cmborsian)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.cmbcatsian)
        Me.Panel1.Controls.Add(Me.btnfiltra)
        Me.Panel1.Controls.Add(Me.LinkLabel2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(934, 55)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(342, 643)
        Me.Panel1.TabIndex = 23
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.CheckBox1.Location = New System.Drawing.Point(204, 61)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(91, 17)
        Me.CheckBox1.TabIndex = 240
        Me.CheckBox1.Text = "Visualizza lotti"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'chkdismessi
        '
        Me.chkdismessi.AutoSize = True
        Me.chkdismessi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.chkdismessi.ForeColor = System.Drawing.Color.Maroon
        Me.chkdismessi.Location = New System.Drawing.Point(204, 43)
        Me.chkdismessi.Name = "chkdismessi"
        Me.chkdismessi.Size = New System.Drawing.Size(67, 17)
        Me.chkdismessi.TabIndex = 239
        Me.chkdismessi.Text = "Dismessi"
        Me.chkdismessi.UseVisualStyleBackColor = True
        '
        'txtora
        '
        Me.txtora.Location = New System.Drawing.Point(156, 42)
        Me.txtora.Mask = "00:00"
        Me.txtora.Name = "txtora"
        Me.txtora.Size = New System.Drawing.Size(42, 21)
        Me.txtora.TabIndex = 238
        Me.txtora.Text = "0000"
        Me.txtora.ValidatingType = GetType(Date)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(109, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 15)
        Me.Label4.TabIndex = 237
        Me.Label4.Text = "Orario"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkordanno
        '
        Me.chkordanno.AutoSize = True
        Me.chkordanno.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkordanno.Location = New System.Drawing.Point(186, 519)
        Me.chkordanno.Margin = New System.Windows.Forms.Padding(2)
        Me.chkordanno.Name = "chkordanno"
        Me.chkordanno.Size = New System.Drawing.Size(121, 17)
        Me.chkordanno.TabIndex = 235
        Me.chkordanno.Text = "Ordina per N°. Anno"
        Me.chkordanno.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources._16bin
        Me.Button2.Location = New System.Drawing.Point(203, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(42, 35)
        Me.Button2.TabIndex = 189
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtdtop
        '
        Me.txtdtop.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdtop.Location = New System.Drawing.Point(95, 16)
        Me.txtdtop.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdtop.Name = "txtdtop"
        Me.txtdtop.Size = New System.Drawing.Size(103, 21)
        Me.txtdtop.TabIndex = 188
        Me.txtdtop.Value = New Date(2019, 8, 17, 0, 0, 0, 0)
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(87, 560)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(40, 21)
        Me.TextBox2.TabIndex = 187
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 561)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 15)
        Me.Label3.TabIndex = 186
        Me.Label3.Text = "GG. prima"
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdal.Location = New System.Drawing.Point(25, 585)
        Me.txtdal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(105, 21)
        Me.txtdal.TabIndex = 185
        Me.txtdal.Value = New Date(2019, 8, 17, 0, 0, 0, 0)
        '
        'chkgiac
        '
        Me.chkgiac.AutoSize = True
        Me.chkgiac.Location = New System.Drawing.Point(24, 540)
        Me.chkgiac.Name = "chkgiac"
        Me.chkgiac.Size = New System.Drawing.Size(78, 19)
        Me.chkgiac.TabIndex = 184
        Me.chkgiac.Text = "Giacenza"
        Me.chkgiac.UseVisualStyleBackColor = True
        '
        'chkvismovimenti
        '
        Me.chkvismovimenti.AutoSize = True
        Me.chkvismovimenti.Location = New System.Drawing.Point(24, 521)
        Me.chkvismovimenti.Name = "chkvismovimenti"
        Me.chkvismovimenti.Size = New System.Drawing.Size(90, 19)
        Me.chkvismovimenti.TabIndex = 183
        Me.chkvismovimenti.Text = "Carica mov."
        Me.chkvismovimenti.UseVisualStyleBackColor = True
        '
        'txtcerca
        '
        Me.txtcerca.Location = New System.Drawing.Point(20, 124)
        Me.txtcerca.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtcerca.Name = "txtcerca"
        Me.txtcerca.Size = New System.Drawing.Size(116, 21)
        Me.txtcerca.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(17, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 15)
        Me.Label2.TabIndex = 182
        Me.Label2.Text = "Recipiente"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.cerca
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(234, 540)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(84, 56)
        Me.Button1.TabIndex = 181
        Me.Button1.Text = "Filtra"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkincv
        '
        Me.chkincv.AutoSize = True
        Me.chkincv.Enabled = False
        Me.chkincv.Location = New System.Drawing.Point(43, 425)
        Me.chkincv.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkincv.Name = "chkincv"
        Me.chkincv.Size = New System.Drawing.Size(105, 19)
        Me.chkincv.TabIndex = 180
        Me.chkincv.Text = "In conversione"
        Me.chkincv.UseVisualStyleBackColor = True
        '
        'chkct
        '
        Me.chkct.AutoSize = True
        Me.chkct.Enabled = False
        Me.chkct.Location = New System.Drawing.Point(186, 402)
        Me.chkct.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkct.Name = "chkct"
        Me.chkct.Size = New System.Drawing.Size(84, 19)
        Me.chkct.TabIndex = 179
        Me.chkct.Text = "Conto terzi"
        Me.chkct.UseVisualStyleBackColor = True
        '
        'chklavorazione
        '
        Me.chklavorazione.AutoSize = True
        Me.chklavorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklavorazione.Location = New System.Drawing.Point(21, 354)
        Me.chklavorazione.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chklavorazione.Name = "chklavorazione"
        Me.chklavorazione.Size = New System.Drawing.Size(116, 21)
        Me.chklavorazione.TabIndex = 178
        Me.chklavorazione.Text = "Lavorazione"
        Me.chklavorazione.UseVisualStyleBackColor = True
        '
        'cmbcultivar
        '
        Me.cmbcultivar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcultivar.FormattingEnabled = True
        Me.cmbcultivar.Location = New System.Drawing.Point(21, 479)
        Me.cmbcultivar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbcultivar.Name = "cmbcultivar"
        Me.cmbcultivar.Size = New System.Drawing.Size(273, 23)
        Me.cmbcultivar.TabIndex = 177
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(18, 459)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(58, 15)
        Me.Label17.TabIndex = 176
        Me.Label17.Text = "Tipologia"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkbio
        '
        Me.chkbio.AutoSize = True
        Me.chkbio.Enabled = False
        Me.chkbio.Location = New System.Drawing.Point(43, 402)
        Me.chkbio.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkbio.Name = "chkbio"
        Me.chkbio.Size = New System.Drawing.Size(77, 19)
        Me.chkbio.TabIndex = 175
        Me.chkbio.Text = "Biologico"
        Me.chkbio.UseVisualStyleBackColor = True
        '
        'chkef
        '
        Me.chkef.AutoSize = True
        Me.chkef.Enabled = False
        Me.chkef.Location = New System.Drawing.Point(186, 379)
        Me.chkef.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkef.Name = "chkef"
        Me.chkef.Size = New System.Drawing.Size(115, 19)
        Me.chkef.TabIndex = 174
        Me.chkef.Text = "Estratto a freddo"
        Me.chkef.UseVisualStyleBackColor = True
        '
        'chkprimasprem
        '
        Me.chkprimasprem.AutoSize = True
        Me.chkprimasprem.Enabled = False
        Me.chkprimasprem.Location = New System.Drawing.Point(43, 379)
        Me.chkprimasprem.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkprimasprem.Name = "chkprimasprem"
        Me.chkprimasprem.Size = New System.Drawing.Size(121, 19)
        Me.chkprimasprem.TabIndex = 173
        Me.chkprimasprem.Text = "Prima spremitura"
        Me.chkprimasprem.UseVisualStyleBackColor = True
        '
        'dtgriorspsian
        '
        Me.dtgriorspsian.AllowUserToAddRows = False
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgriorspsian.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dtgriorspsian.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgriorspsian.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgriorspsian.BackgroundColor = System.Drawing.Color.White
        Me.dtgriorspsian.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgriorspsian.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgriorspsian.DefaultCellStyle = DataGridViewCellStyle14
        Me.dtgriorspsian.GridColor = System.Drawing.Color.White
        Me.dtgriorspsian.Location = New System.Drawing.Point(20, 269)
        Me.dtgriorspsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgriorspsian.Name = "dtgriorspsian"
        Me.dtgriorspsian.ReadOnly = True
        Me.dtgriorspsian.RowHeadersVisible = False
        Me.dtgriorspsian.RowTemplate.Height = 24
        Me.dtgriorspsian.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgriorspsian.Size = New System.Drawing.Size(250, 73)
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
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(18, 249)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, 15)
        Me.Label16.TabIndex = 171
        Me.Label16.Text = "Origine spec."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnorspec
        '
        Me.btnorspec.Image = My.Resources.Resources._16bin
        Me.btnorspec.Location = New System.Drawing.Point(276, 269)
        Me.btnorspec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnorspec.Name = "btnorspec"
        Me.btnorspec.Size = New System.Drawing.Size(42, 35)
        Me.btnorspec.TabIndex = 172
        Me.btnorspec.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(18, 197)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 15)
        Me.Label15.TabIndex = 168
        Me.Label15.Text = "Origine"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmborsian
        '
        Me.cmborsian.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmborsian.DropDownWidth = 750
        Me.cmborsian.FormattingEnabled = True
        Me.cmborsian.Location = New System.Drawing.Point(20, 218)
        Me.cmborsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmborsian.Name = "cmborsian"
        Me.cmborsian.Size = New System.Drawing.Size(273, 23)
        Me.cmborsian.TabIndex = 169
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(18, 146)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 15)
        Me.Label14.TabIndex = 166
        Me.Label14.Text = "Categoria"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbcatsian
        '
        Me.cmbcatsian.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcatsian.DropDownWidth = 500
        Me.cmbcatsian.FormattingEnabled = True
        Me.cmbcatsian.Location = New System.Drawing.Point(20, 167)
        Me.cmbcatsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbcatsian.Name = "cmbcatsian"
        Me.cmbcatsian.Size = New System.Drawing.Size(273, 23)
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
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(18, 16)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(72, 15)
        Me.LinkLabel2.TabIndex = 129
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Giacenza al"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Magazzino"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(17, 83)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(284, 21)
        Me.TextBox1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbltot)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 698)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1276, 44)
        Me.Panel2.TabIndex = 24
        '
        'lbltot
        '
        Me.lbltot.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbltot.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltot.Location = New System.Drawing.Point(389, 0)
        Me.lbltot.Name = "lbltot"
        Me.lbltot.Size = New System.Drawing.Size(545, 44)
        Me.lbltot.TabIndex = 0
        Me.lbltot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.chkordcaus)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(934, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(342, 44)
        Me.Panel3.TabIndex = 1
        '
        'chkordcaus
        '
        Me.chkordcaus.AutoSize = True
        Me.chkordcaus.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkordcaus.Location = New System.Drawing.Point(9, 5)
        Me.chkordcaus.Margin = New System.Windows.Forms.Padding(2)
        Me.chkordcaus.Name = "chkordcaus"
        Me.chkordcaus.Size = New System.Drawing.Size(134, 17)
        Me.chkordcaus.TabIndex = 236
        Me.chkordcaus.Text = "Ordina per N°. Causale"
        Me.chkordcaus.UseVisualStyleBackColor = True
        Me.chkordcaus.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripSeparator1, Me.ToolStripButton5, Me.ToolStripSeparator2, Me.ToolStripButton6, Me.ToolStripSeparator3, Me.ToolStripButton7, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1276, 55)
        Me.ToolStrip1.TabIndex = 25
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.print
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(99, 52)
        Me.ToolStripButton1.Text = "Stampa"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.excel1
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(85, 52)
        Me.ToolStripButton3.Text = "Excel"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.riporto
        Me.ToolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(148, 52)
        Me.ToolStripButton4.Text = "Riporto Giacenze"
        Me.ToolStripButton4.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.elimina
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(98, 52)
        Me.ToolStripButton5.Text = "Elimina"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.magazzino1
        Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(117, 52)
        Me.ToolStripButton6.Text = "Movimenti"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.dietro
        Me.ToolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(98, 52)
        Me.ToolStripButton7.Text = "Refresh"
        Me.ToolStripButton7.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 55)
        Me.ToolStripSeparator4.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TravasaToolStripMenuItem, Me.DeclassaToolStripMenuItem, Me.RimuoviAnnataToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(180, 70)
        '
        'TravasaToolStripMenuItem
        '
        Me.TravasaToolStripMenuItem.Name = "TravasaToolStripMenuItem"
        Me.TravasaToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.TravasaToolStripMenuItem.Text = "Travasa/Produzione"
        '
        'DeclassaToolStripMenuItem
        '
        Me.DeclassaToolStripMenuItem.Name = "DeclassaToolStripMenuItem"
        Me.DeclassaToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.DeclassaToolStripMenuItem.Text = "Declassa"
        '
        'RimuoviAnnataToolStripMenuItem
        '
        Me.RimuoviAnnataToolStripMenuItem.Name = "RimuoviAnnataToolStripMenuItem"
        Me.RimuoviAnnataToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.RimuoviAnnataToolStripMenuItem.Text = "Rimuovi annata"
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.codice, Me.art, Me.tipologia, Me.annata, Me.capacita, Me.disp, Me.dtuop, Me.giac, Me.um, Me.blocca, Me.posizione, Me.fkart, Me.rec, Me.rec1})
        Me.dtgrid.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle13
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgrid.Location = New System.Drawing.Point(0, 55)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(934, 249)
        Me.dtgrid.TabIndex = 22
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N0"
        Me.capacita.DefaultCellStyle = DataGridViewCellStyle8
        Me.capacita.FillWeight = 40.0!
        Me.capacita.HeaderText = "Capacità"
        Me.capacita.Name = "capacita"
        Me.capacita.ReadOnly = True
        '
        'disp
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N0"
        Me.disp.DefaultCellStyle = DataGridViewCellStyle1
        Me.disp.FillWeight = 50.0!
        Me.disp.HeaderText = "Disp. "
        Me.disp.Name = "disp"
        Me.disp.ReadOnly = True
        '
        'dtuop
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "d"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.dtuop.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtuop.FillWeight = 40.0!
        Me.dtuop.HeaderText = "U.op"
        Me.dtuop.Name = "dtuop"
        Me.dtuop.ReadOnly = True
        Me.dtuop.Visible = False
        '
        'giac
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.PeachPuff
        DataGridViewCellStyle4.Format = "N0"
        Me.giac.DefaultCellStyle = DataGridViewCellStyle4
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
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        Me.fkart.DefaultCellStyle = DataGridViewCellStyle6
        Me.fkart.HeaderText = "fkart"
        Me.fkart.Name = "fkart"
        Me.fkart.ReadOnly = True
        Me.fkart.Visible = False
        '
        'rec
        '
        Me.rec.HeaderText = "lotto"
        Me.rec.Name = "rec"
        Me.rec.ReadOnly = True
        Me.rec.Visible = False
        '
        'rec1
        '
        Me.rec1.HeaderText = "rec"
        Me.rec1.Name = "rec1"
        Me.rec1.ReadOnly = True
        Me.rec1.Visible = False
        '
        'dtgridmovimenti
        '
        Me.dtgridmovimenti.AllowUserToAddRows = False
        Me.dtgridmovimenti.AllowUserToDeleteRows = False
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridmovimenti.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dtgridmovimenti.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgridmovimenti.BackgroundColor = System.Drawing.Color.White
        Me.dtgridmovimenti.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgridmovimenti.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.espsi, Me.nopz, Me.nop, Me.dtop, Me.soggetto, Me.tipodoc, Me.magdest, Me.ndoc, Me.dtdoc, Me.lotto, Me.comm, Me.codart, Me.cultivar, Me.DataGridViewTextBoxColumn4, Me.Carico, Me.Scarico, Me.pz, Me.prezzo, Me.ltcf, Me.anno, Me.nomc, Me.DataGridViewTextBoxColumn5, Me.annoes, Me.note, Me.bl, Me.fkanag})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgridmovimenti.DefaultCellStyle = DataGridViewCellStyle3
        Me.dtgridmovimenti.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dtgridmovimenti.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgridmovimenti.Location = New System.Drawing.Point(0, 304)
        Me.dtgridmovimenti.Margin = New System.Windows.Forms.Padding(2)
        Me.dtgridmovimenti.Name = "dtgridmovimenti"
        Me.dtgridmovimenti.ReadOnly = True
        Me.dtgridmovimenti.RowHeadersVisible = False
        Me.dtgridmovimenti.RowTemplate.Height = 24
        Me.dtgridmovimenti.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgridmovimenti.Size = New System.Drawing.Size(934, 394)
        Me.dtgridmovimenti.TabIndex = 26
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "d"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.nop.DefaultCellStyle = DataGridViewCellStyle5
        Me.nop.FillWeight = 30.0!
        Me.nop.Frozen = True
        Me.nop.HeaderText = "N.O.Sian"
        Me.nop.Name = "nop"
        Me.nop.ReadOnly = True
        Me.nop.Visible = False
        Me.nop.Width = 70
        '
        'dtop
        '
        Me.dtop.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Format = "g"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.dtop.DefaultCellStyle = DataGridViewCellStyle7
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
        DataGridViewCellStyle9.Format = "d"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.dtdoc.DefaultCellStyle = DataGridViewCellStyle9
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
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N0"
        Me.Carico.DefaultCellStyle = DataGridViewCellStyle11
        Me.Carico.FillWeight = 50.0!
        Me.Carico.HeaderText = "Carico"
        Me.Carico.Name = "Carico"
        Me.Carico.ReadOnly = True
        Me.Carico.Width = 80
        '
        'Scarico
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N0"
        Me.Scarico.DefaultCellStyle = DataGridViewCellStyle12
        Me.Scarico.FillWeight = 50.0!
        Me.Scarico.HeaderText = "Scarico"
        Me.Scarico.Name = "Scarico"
        Me.Scarico.ReadOnly = True
        Me.Scarico.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Scarico.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Scarico.Width = 80
        '
        'pz
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pz.DefaultCellStyle = DataGridViewCellStyle18
        Me.pz.HeaderText = "Prezzo"
        Me.pz.Name = "pz"
        Me.pz.ReadOnly = True
        Me.pz.Visible = False
        Me.pz.Width = 80
        '
        'prezzo
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.Format = "N2"
        Me.prezzo.DefaultCellStyle = DataGridViewCellStyle19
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
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N0"
        Me.anno.DefaultCellStyle = DataGridViewCellStyle16
        Me.anno.FillWeight = 60.0!
        Me.anno.HeaderText = "Giac. Prima"
        Me.anno.Name = "anno"
        Me.anno.ReadOnly = True
        Me.anno.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.anno.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.anno.Width = 80
        '
        'nomc
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N0"
        Me.nomc.DefaultCellStyle = DataGridViewCellStyle20
        Me.nomc.FillWeight = 60.0!
        Me.nomc.HeaderText = "Giac dopo"
        Me.nomc.Name = "nomc"
        Me.nomc.ReadOnly = True
        Me.nomc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.nomc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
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
        'view_lista_recipienti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1276, 742)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.dtgridmovimenti)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "view_lista_recipienti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Recipienti"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dtgriorspsian, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtgridmovimenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
