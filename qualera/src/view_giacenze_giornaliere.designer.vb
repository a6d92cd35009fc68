<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class view_giacenze_giornaliere
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_giacenze_giornaliere))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.txtdal = New System.Windows.Forms.DateTimePicker()
        Me.txtal = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnannullanncar = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtannata = New System.Windows.Forms.TextBox()
        Me.chkincv = New System.Windows.Forms.CheckBox()
        Me.chkct = New System.Windows.Forms.CheckBox()
        Me.chklavorazione = New System.Windows.Forms.CheckBox()
        Me.btnfiltra = New System.Windows.Forms.Button()
        Me.cmbcultivar = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkbio = New System.Windows.Forms.CheckBox()
        Me.chkef = New System.Windows.Forms.CheckBox()
        Me.chkprimasprem = New System.Windows.Forms.CheckBox()
        Me.dtgriorspsian = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnorspec = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmborsian = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbcatsian = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbregistro = New System.Windows.Forms.ComboBox()
        Me.cmbmagazzino = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbltot = New System.Windows.Forms.Label()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dtgrid = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.giorno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.olio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cultivar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ananta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.catsian = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.orsian = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.orspsian = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkcultivar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.psp = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ef = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.bio = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.conv = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ctz = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Giacenza_Gen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.diff = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fkart = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.dtgriorspsian, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.txtdal)
        Me.Panel1.Controls.Add(Me.txtal)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.btnannullanncar)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtannata)
        Me.Panel1.Controls.Add(Me.chkincv)
        Me.Panel1.Controls.Add(Me.chkct)
        Me.Panel1.Controls.Add(Me.chklavorazione)
        Me.Panel1.Controls.Add(Me.btnfiltra)
        Me.Panel1.Controls.Add(Me.cmbcultivar)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.chkbio)
        Me.Panel1.Controls.Add(Me.chkef)
        Me.Panel1.Controls.Add(Me.chkprimasprem)
        Me.Panel1.Controls.Add(Me.dtgriorspsian)
        Me.Panel1.Controls.Add(Me.btnorspec)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.cmborsian)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.cmbcatsian)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.cmbregistro)
        Me.Panel1.Controls.Add(Me.cmbmagazzino)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(713, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(341, 694)
        Me.Panel1.TabIndex = 31
        '
        'Button9
        '
        Me.Button9.Image = My.Resources.Resources._call
        Me.Button9.Location = New System.Drawing.Point(189, 21)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(42, 35)
        Me.Button9.TabIndex = 210
        Me.Button9.UseVisualStyleBackColor = True
        '
        'txtdal
        '
        Me.txtdal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtdal.Location = New System.Drawing.Point(13, 28)
        Me.txtdal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtdal.Name = "txtdal"
        Me.txtdal.Size = New System.Drawing.Size(84, 20)
        Me.txtdal.TabIndex = 206
        Me.txtdal.Value = New Date(2019, 8, 17, 0, 0, 0, 0)
        '
        'txtal
        '
        Me.txtal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtal.Location = New System.Drawing.Point(100, 28)
        Me.txtal.Margin = New System.Windows.Forms.Padding(2)
        Me.txtal.Name = "txtal"
        Me.txtal.Size = New System.Drawing.Size(84, 20)
        Me.txtal.TabIndex = 207
        Me.txtal.Value = New Date(2019, 8, 17, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 13)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 208
        Me.Label3.Text = "Dal"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(98, 13)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 209
        Me.Label4.Text = "al"
        '
        'btnannullanncar
        '
        Me.btnannullanncar.Image = My.Resources.Resources.if_ic_undo_48px_3521871
        Me.btnannullanncar.Location = New System.Drawing.Point(163, 531)
        Me.btnannullanncar.Name = "btnannullanncar"
        Me.btnannullanncar.Size = New System.Drawing.Size(42, 35)
        Me.btnannullanncar.TabIndex = 153
        Me.btnannullanncar.TabStop = False
        Me.btnannullanncar.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources._16bin
        Me.Button1.Location = New System.Drawing.Point(115, 531)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(42, 35)
        Me.Button1.TabIndex = 152
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 517)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 151
        Me.Label2.Text = "Annata"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtannata
        '
        Me.txtannata.Location = New System.Drawing.Point(19, 536)
        Me.txtannata.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtannata.Name = "txtannata"
        Me.txtannata.ReadOnly = True
        Me.txtannata.Size = New System.Drawing.Size(90, 20)
        Me.txtannata.TabIndex = 150
        '
        'chkincv
        '
        Me.chkincv.AutoSize = True
        Me.chkincv.Enabled = False
        Me.chkincv.Location = New System.Drawing.Point(29, 452)
        Me.chkincv.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkincv.Name = "chkincv"
        Me.chkincv.Size = New System.Drawing.Size(96, 17)
        Me.chkincv.TabIndex = 149
        Me.chkincv.Text = "In conversione"
        Me.chkincv.UseVisualStyleBackColor = True
        '
        'chkct
        '
        Me.chkct.AutoSize = True
        Me.chkct.Enabled = False
        Me.chkct.Location = New System.Drawing.Point(194, 431)
        Me.chkct.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkct.Name = "chkct"
        Me.chkct.Size = New System.Drawing.Size(76, 17)
        Me.chkct.TabIndex = 148
        Me.chkct.Text = "Conto terzi"
        Me.chkct.UseVisualStyleBackColor = True
        '
        'chklavorazione
        '
        Me.chklavorazione.AutoSize = True
        Me.chklavorazione.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chklavorazione.Location = New System.Drawing.Point(15, 378)
        Me.chklavorazione.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chklavorazione.Name = "chklavorazione"
        Me.chklavorazione.Size = New System.Drawing.Size(205, 21)
        Me.chklavorazione.TabIndex = 147
        Me.chklavorazione.Text = "Lavorazione lavorazione"
        Me.chklavorazione.UseVisualStyleBackColor = True
        '
        'btnfiltra
        '
        Me.btnfiltra.Image = My.Resources.Resources.if_11_Search_106236
        Me.btnfiltra.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnfiltra.Location = New System.Drawing.Point(197, 587)
        Me.btnfiltra.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnfiltra.Name = "btnfiltra"
        Me.btnfiltra.Size = New System.Drawing.Size(140, 56)
        Me.btnfiltra.TabIndex = 146
        Me.btnfiltra.Text = "Filtra"
        Me.btnfiltra.UseVisualStyleBackColor = True
        '
        'cmbcultivar
        '
        Me.cmbcultivar.FormattingEnabled = True
        Me.cmbcultivar.Location = New System.Drawing.Point(19, 493)
        Me.cmbcultivar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbcultivar.Name = "cmbcultivar"
        Me.cmbcultivar.Size = New System.Drawing.Size(273, 21)
        Me.cmbcultivar.TabIndex = 144
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 478)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 13)
        Me.Label17.TabIndex = 143
        Me.Label17.Text = "Tipologia"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkbio
        '
        Me.chkbio.AutoSize = True
        Me.chkbio.Enabled = False
        Me.chkbio.Location = New System.Drawing.Point(29, 431)
        Me.chkbio.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkbio.Name = "chkbio"
        Me.chkbio.Size = New System.Drawing.Size(69, 17)
        Me.chkbio.TabIndex = 142
        Me.chkbio.Text = "Biologico"
        Me.chkbio.UseVisualStyleBackColor = True
        '
        'chkef
        '
        Me.chkef.AutoSize = True
        Me.chkef.Enabled = False
        Me.chkef.Location = New System.Drawing.Point(194, 410)
        Me.chkef.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkef.Name = "chkef"
        Me.chkef.Size = New System.Drawing.Size(104, 17)
        Me.chkef.TabIndex = 141
        Me.chkef.Text = "Estratto a freddo"
        Me.chkef.UseVisualStyleBackColor = True
        '
        'chkprimasprem
        '
        Me.chkprimasprem.AutoSize = True
        Me.chkprimasprem.Enabled = False
        Me.chkprimasprem.Location = New System.Drawing.Point(29, 410)
        Me.chkprimasprem.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkprimasprem.Name = "chkprimasprem"
        Me.chkprimasprem.Size = New System.Drawing.Size(103, 17)
        Me.chkprimasprem.TabIndex = 140
        Me.chkprimasprem.Text = "Prima spremitura"
        Me.chkprimasprem.UseVisualStyleBackColor = True
        '
        'dtgriorspsian
        '
        Me.dtgriorspsian.AllowUserToAddRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgriorspsian.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dtgriorspsian.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgriorspsian.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgriorspsian.BackgroundColor = System.Drawing.Color.White
        Me.dtgriorspsian.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgriorspsian.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgriorspsian.DefaultCellStyle = DataGridViewCellStyle2
        Me.dtgriorspsian.GridColor = System.Drawing.Color.White
        Me.dtgriorspsian.Location = New System.Drawing.Point(18, 260)
        Me.dtgriorspsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgriorspsian.Name = "dtgriorspsian"
        Me.dtgriorspsian.ReadOnly = True
        Me.dtgriorspsian.RowHeadersVisible = False
        Me.dtgriorspsian.RowTemplate.Height = 24
        Me.dtgriorspsian.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgriorspsian.Size = New System.Drawing.Size(273, 114)
        Me.dtgriorspsian.TabIndex = 137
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
        Me.btnorspec.Location = New System.Drawing.Point(295, 260)
        Me.btnorspec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnorspec.Name = "btnorspec"
        Me.btnorspec.Size = New System.Drawing.Size(42, 35)
        Me.btnorspec.TabIndex = 139
        Me.btnorspec.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(15, 212)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 13)
        Me.Label15.TabIndex = 135
        Me.Label15.Text = "Origine"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmborsian
        '
        Me.cmborsian.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmborsian.DropDownWidth = 750
        Me.cmborsian.FormattingEnabled = True
        Me.cmborsian.Location = New System.Drawing.Point(17, 233)
        Me.cmborsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmborsian.Name = "cmborsian"
        Me.cmborsian.Size = New System.Drawing.Size(273, 21)
        Me.cmborsian.TabIndex = 136
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(14, 161)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(52, 13)
        Me.Label14.TabIndex = 133
        Me.Label14.Text = "Categoria"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbcatsian
        '
        Me.cmbcatsian.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcatsian.DropDownWidth = 500
        Me.cmbcatsian.FormattingEnabled = True
        Me.cmbcatsian.Location = New System.Drawing.Point(16, 181)
        Me.cmbcatsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbcatsian.Name = "cmbcatsian"
        Me.cmbcatsian.Size = New System.Drawing.Size(273, 21)
        Me.cmbcatsian.TabIndex = 134
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 132
        Me.Label5.Text = "Registro"
        '
        'cmbregistro
        '
        Me.cmbregistro.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbregistro.FormattingEnabled = True
        Me.cmbregistro.Location = New System.Drawing.Point(15, 128)
        Me.cmbregistro.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbregistro.Name = "cmbregistro"
        Me.cmbregistro.Size = New System.Drawing.Size(203, 21)
        Me.cmbregistro.TabIndex = 131
        '
        'cmbmagazzino
        '
        Me.cmbmagazzino.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmagazzino.FormattingEnabled = True
        Me.cmbmagazzino.Location = New System.Drawing.Point(14, 80)
        Me.cmbmagazzino.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbmagazzino.Name = "cmbmagazzino"
        Me.cmbmagazzino.Size = New System.Drawing.Size(209, 21)
        Me.cmbmagazzino.TabIndex = 125
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Magazzino"
        '
        'lbltot
        '
        Me.lbltot.Dock = System.Windows.Forms.DockStyle.Right
        Me.lbltot.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltot.Location = New System.Drawing.Point(275, 0)
        Me.lbltot.Name = "lbltot"
        Me.lbltot.Size = New System.Drawing.Size(438, 46)
        Me.lbltot.TabIndex = 0
        Me.lbltot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1054, 55)
        Me.ToolStrip1.TabIndex = 33
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 55)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.riporto
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(148, 52)
        Me.ToolStripButton2.Text = "Riporto Giacenze"
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel3.Location = New System.Drawing.Point(713, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(341, 46)
        Me.Panel3.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbltot)
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 694)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1054, 46)
        Me.Panel2.TabIndex = 32
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dtgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.giorno, Me.codice, Me.olio, Me.cultivar, Me.ananta, Me.gc, Me.catsian, Me.orsian, Me.orspsian, Me.fkcultivar, Me.psp, Me.ef, Me.bio, Me.conv, Me.ctz, Me.Giacenza_Gen, Me.diff, Me.fkart})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle6
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.White
        Me.dtgrid.Location = New System.Drawing.Point(0, 0)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.ReadOnly = True
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(713, 694)
        Me.dtgrid.TabIndex = 30
        '
        'id
        '
        Me.id.HeaderText = "id"
        Me.id.Name = "id"
        Me.id.ReadOnly = True
        Me.id.Visible = False
        '
        'giorno
        '
        DataGridViewCellStyle5.Format = "d"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.giorno.DefaultCellStyle = DataGridViewCellStyle5
        Me.giorno.FillWeight = 40.0!
        Me.giorno.HeaderText = "Data"
        Me.giorno.Name = "giorno"
        Me.giorno.ReadOnly = True
        '
        'codice
        '
        Me.codice.FillWeight = 80.0!
        Me.codice.HeaderText = "Magazzino"
        Me.codice.Name = "codice"
        Me.codice.ReadOnly = True
        Me.codice.Visible = False
        '
        'olio
        '
        Me.olio.FillWeight = 200.0!
        Me.olio.HeaderText = "Articolo"
        Me.olio.Name = "olio"
        Me.olio.ReadOnly = True
        '
        'cultivar
        '
        Me.cultivar.HeaderText = "Tipologia"
        Me.cultivar.Name = "cultivar"
        Me.cultivar.ReadOnly = True
        '
        'ananta
        '
        Me.ananta.FillWeight = 50.0!
        Me.ananta.HeaderText = "Annata"
        Me.ananta.Name = "ananta"
        Me.ananta.ReadOnly = True
        '
        'gc
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.PeachPuff
        DataGridViewCellStyle7.Format = "N0"
        Me.gc.DefaultCellStyle = DataGridViewCellStyle7
        Me.gc.FillWeight = 40.0!
        Me.gc.HeaderText = "Giacenza"
        Me.gc.Name = "gc"
        Me.gc.ReadOnly = True
        '
        'catsian
        '
        Me.catsian.HeaderText = "catsian"
        Me.catsian.Name = "catsian"
        Me.catsian.ReadOnly = True
        Me.catsian.Visible = False
        '
        'orsian
        '
        Me.orsian.HeaderText = "orsian"
        Me.orsian.Name = "orsian"
        Me.orsian.ReadOnly = True
        Me.orsian.Visible = False
        '
        'orspsian
        '
        Me.orspsian.HeaderText = "orspsian"
        Me.orspsian.Name = "orspsian"
        Me.orspsian.ReadOnly = True
        Me.orspsian.Visible = False
        '
        'fkcultivar
        '
        Me.fkcultivar.HeaderText = "fkcultivar"
        Me.fkcultivar.Name = "fkcultivar"
        Me.fkcultivar.ReadOnly = True
        Me.fkcultivar.Visible = False
        '
        'psp
        '
        Me.psp.HeaderText = "psp"
        Me.psp.Name = "psp"
        Me.psp.ReadOnly = True
        Me.psp.Visible = False
        '
        'ef
        '
        Me.ef.HeaderText = "ef"
        Me.ef.Name = "ef"
        Me.ef.ReadOnly = True
        Me.ef.Visible = False
        '
        'bio
        '
        Me.bio.HeaderText = "bio"
        Me.bio.Name = "bio"
        Me.bio.ReadOnly = True
        Me.bio.Visible = False
        '
        'conv
        '
        Me.conv.HeaderText = "conv"
        Me.conv.Name = "conv"
        Me.conv.ReadOnly = True
        Me.conv.Visible = False
        '
        'ctz
        '
        Me.ctz.HeaderText = "ctz"
        Me.ctz.Name = "ctz"
        Me.ctz.ReadOnly = True
        Me.ctz.Visible = False
        '
        'Giacenza_Gen
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N0"
        Me.Giacenza_Gen.DefaultCellStyle = DataGridViewCellStyle8
        Me.Giacenza_Gen.FillWeight = 50.0!
        Me.Giacenza_Gen.HeaderText = "Giacenza Gen."
        Me.Giacenza_Gen.Name = "Giacenza_Gen"
        Me.Giacenza_Gen.ReadOnly = True
        Me.Giacenza_Gen.Visible = False
        '
        'diff
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N0"
        Me.diff.DefaultCellStyle = DataGridViewCellStyle9
        Me.diff.FillWeight = 50.0!
        Me.diff.HeaderText = "Differenza"
        Me.diff.Name = "diff"
        Me.diff.ReadOnly = True
        Me.diff.Visible = False
        '
        'fkart
        '
        Me.fkart.HeaderText = "fkart"
        Me.fkart.Name = "fkart"
        Me.fkart.ReadOnly = True
        Me.fkart.Visible = False
        '
        'view_giacenze_giornaliere
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1054, 740)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "view_giacenze_giornaliere"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Giacenze giornaliere"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dtgriorspsian, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dtgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnannullanncar As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtannata As System.Windows.Forms.TextBox
    Friend WithEvents chkincv As System.Windows.Forms.CheckBox
    Friend WithEvents chkct As System.Windows.Forms.CheckBox
    Friend WithEvents chklavorazione As System.Windows.Forms.CheckBox
    Friend WithEvents btnfiltra As System.Windows.Forms.Button
    Friend WithEvents cmbcultivar As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkbio As System.Windows.Forms.CheckBox
    Friend WithEvents chkef As System.Windows.Forms.CheckBox
    Friend WithEvents chkprimasprem As System.Windows.Forms.CheckBox
    Friend WithEvents dtgriorspsian As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnorspec As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmborsian As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbcatsian As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbregistro As System.Windows.Forms.ComboBox
    Friend WithEvents cmbmagazzino As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbltot As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dtgrid As System.Windows.Forms.DataGridView
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents giorno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents codice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents olio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cultivar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ananta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents catsian As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents orsian As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents orspsian As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkcultivar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents psp As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ef As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents bio As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents conv As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ctz As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Giacenza_Gen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents diff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fkart As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents txtdal As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
