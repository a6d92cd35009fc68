Partial Class view_lista_movimenti_magazzino
    Inherits System.Windows.Forms.Form


    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_lista_movimenti_magazzino))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.chksolosuperidisansa.Size = New System.Drawing.Size(174, 17)
        Me.chksolosuperidisansa.TabIndex = 244
        Me.chksolosuperidisansa.Text = "Carica solo superi di sansa (G7)"
        Me.chksolosuperidisansa.UseVisualStyleBackColor = True
        '
        'chksolomoliture
        '
        Me.chksolomoliture.AutoSize = True
        Me.chksolomoliture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolomoliture.Location = New System.Drawing.Point(20, 5)
        Me.chksolomoliture.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolomoliture.Name = "chksolomoliture"
        Me.chksolomoliture.Size = New System.Drawing.Size(85, 17)
        Me.chksolomoliture.TabIndex = 227
        Me.chksolomoliture.Text = "Moliture (B3)"
        Me.chksolomoliture.UseVisualStyleBackColor = True
        '
        'chksoloscarichisansa
        '
        Me.chksoloscarichisansa.AutoSize = True
        Me.chksoloscarichisansa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksoloscarichisansa.Location = New System.Drawing.Point(20, 65)
        Me.chksoloscarichisansa.Margin = New System.Windows.Forms.Padding(2)
        Me.chksoloscarichisansa.Name = "chksoloscarichisansa"
        Me.chksoloscarichisansa.Size = New System.Drawing.Size(182, 17)
        Me.chksoloscarichisansa.TabIndex = 231
        Me.chksoloscarichisansa.Text = "Carica solo scarichi di sansa (G3)"
        Me.chksoloscarichisansa.UseVisualStyleBackColor = True
        '
        'chksolovendite
        '
        Me.chksolovendite.AutoSize = True
        Me.chksolovendite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolovendite.Location = New System.Drawing.Point(20, 145)
        Me.chksolovendite.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolovendite.Name = "chksolovendite"
        Me.chksolovendite.Size = New System.Drawing.Size(157, 17)
        Me.chksolovendite.TabIndex = 230
        Me.chksolovendite.Text = "Carica solo vendite olio (S1)"
        Me.chksolovendite.UseVisualStyleBackColor = True
        '
        'chksolodeclass
        '
        Me.chksolodeclass.AutoSize = True
        Me.chksolodeclass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolodeclass.Location = New System.Drawing.Point(20, 229)
        Me.chksolodeclass.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolodeclass.Name = "chksolodeclass"
        Me.chksolodeclass.Size = New System.Drawing.Size(242, 17)
        Me.chksolodeclass.TabIndex = 243
        Me.chksolodeclass.Text = "Carica solo cambio origine/declassamento (N)"
        Me.chksolodeclass.UseVisualStyleBackColor = True
        '
        'chksolosansa
        '
        Me.chksolosansa.AutoSize = True
        Me.chksolosansa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolosansa.Location = New System.Drawing.Point(20, 46)
        Me.chksolosansa.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolosansa.Name = "chksolosansa"
        Me.chksolosansa.Size = New System.Drawing.Size(184, 17)
        Me.chksolosansa.TabIndex = 229
        Me.chksolosansa.Text = "Carica solo carichi di sansa (CSS)"
        Me.chksolosansa.UseVisualStyleBackColor = True
        '
        'chksoloolive
        '
        Me.chksoloolive.AutoSize = True
        Me.chksoloolive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksoloolive.Location = New System.Drawing.Point(20, 26)
        Me.chksoloolive.Margin = New System.Windows.Forms.Padding(2)
        Me.chksoloolive.Name = "chksoloolive"
        Me.chksoloolive.Size = New System.Drawing.Size(159, 17)
        Me.chksoloolive.TabIndex = 228
        Me.chksoloolive.Text = "Carica solo olive C/Acq.(A1)"
        Me.chksoloolive.UseVisualStyleBackColor = True
        '
        'chksolocambicateg
        '
        Me.chksolocambicateg.AutoSize = True
        Me.chksolocambicateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolocambicateg.Location = New System.Drawing.Point(20, 208)
        Me.chksolocambicateg.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolocambicateg.Name = "chksolocambicateg"
        Me.chksolocambicateg.Size = New System.Drawing.Size(231, 17)
        Me.chksolocambicateg.TabIndex = 242
        Me.chksolocambicateg.Text = "Carica solo cambio categoria/Qualifica (O1)"
        Me.chksolocambicateg.UseVisualStyleBackColor = True
        '
        'chksolotravasi
        '
        Me.chksolotravasi.AutoSize = True
        Me.chksolotravasi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksolotravasi.Location = New System.Drawing.Point(20, 187)
        Me.chksolotravasi.Margin = New System.Windows.Forms.Padding(2)
        Me.chksolotravasi.Name = "chksolotravasi"
        Me.chksolotravasi.Size = New System.Drawing.Size(136, 17)
        Me.chksolotravasi.TabIndex = 241
        Me.chksolotravasi.Text = "Carica solo travasi (M1)"
        Me.chksolotravasi.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = Global.qualera.My.Resources.Resources._16bin
        Me.Button3.Location = New System.Drawing.Point(297, 414)
        Me.Button3.Margin = New System.Windows.Forms.Padding(2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(28, 25)
        Me.Button3.TabIndex = 248
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Image = Global.qualera.My.Resources.Resources.if_ic_undo_48px_3521871
        Me.Button10.Location = New System.Drawing.Point(325, 414)
        Me.Button10.Margin = New System.Windows.Forms.Padding(2)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(28, 25)
        Me.Button10.TabIndex = 250
        Me.Button10.TabStop = False
        Me.Button10.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dtgriorspsian)
        Me.TabPage4.Controls.Add(Me.btnorspec)
        Me.TabPage4.Controls.Add(Me.Label44)
        Me.TabPage4.Controls.Add(Me.Label43)
        Me.TabPage4.Controls.Add(Me.cmborsian)
        Me.TabPage4.Controls.Add(Me.cmbcategoria)
        Me.TabPage4.Controls.Add(Me.chkinconv)
        Me.TabPage4.Controls.Add(Me.chkef)
        Me.TabPage4.Controls.Add(Me.chkct)
        Me.TabPage4.Controls.Add(Me.chkbio)
        Me.TabPage4.Controls.Add(Me.chkprimasprem)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(388, 662)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Categorie/Origini"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dtgriorspsian
        '
        Me.dtgriorspsian.AllowUserToAddRows = False
        DataGridViewCellStyle50.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle50.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgriorspsian.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle50
        Me.dtgriorspsian.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dtgriorspsian.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgriorspsian.BackgroundColor = System.Drawing.Color.White
        Me.dtgriorspsian.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgriorspsian.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40})
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle51.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle51.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle51.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle51.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle51.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgriorspsian.DefaultCellStyle = DataGridViewCellStyle51
        Me.dtgriorspsian.GridColor = System.Drawing.Color.White
        Me.dtgriorspsian.Location = New System.Drawing.Point(6, 102)
        Me.dtgriorspsian.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtgriorspsian.Name = "dtgriorspsian"
        Me.dtgriorspsian.ReadOnly = True
        Me.dtgriorspsian.RowHeadersVisible = False
        Me.dtgriorspsian.RowTemplate.Height = 24
        Me.dtgriorspsian.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgriorspsian.Size = New System.Drawing.Size(273, 90)
        Me.dtgriorspsian.TabIndex = 58
        '
        'DataGridViewTextBoxColumn39
        '
        Me.DataGridViewTextBoxColumn39.HeaderText = "id"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        Me.DataGridViewTextBoxColumn39.ReadOnly = True
        Me.DataGridViewTextBoxColumn39.Visible = False
        '
        'DataGridViewTextBoxColumn40
        '
        Me.DataGridViewTextBoxColumn40.HeaderText = "Denominazione"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        Me.DataGridViewTextBoxColumn40.ReadOnly = True
        '
        'btnorspec
        '
        Me.btnorspec.Image = Global.qualera.My.Resources.Resources._16bin
        Me.btnorspec.Location = New System.Drawing.Point(285, 102)
        Me.btnorspec.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnorspec.Name = "btnorspec"
        Me.btnorspec.Size = New System.Drawing.Size(42, 35)
        Me.btnorspec.TabIndex = 59
        Me.btnorspec.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 60)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(40, 13)
        Me.Label44.TabIndex = 57
        Me.Label44.Text = "Origine"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 17)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(52, 13)
        Me.Label43.TabIndex = 56
        Me.Label43.Text = "Categorie"
        '
        'cmborsian
        '
        Me.cmborsian.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmborsian.FormattingEnabled = True
        Me.cmborsian.Location = New System.Drawing.Point(6, 76)
        Me.cmborsian.Name = "cmborsian"
        Me.cmborsian.Size = New System.Drawing.Size(219, 21)
        Me.cmborsian.TabIndex = 55
        '
        'cmbcategoria
        '
        Me.cmbcategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcategoria.FormattingEnabled = True
        Me.cmbcategoria.Location = New System.Drawing.Point(6, 33)
        Me.cmbcategoria.Name = "cmbcategoria"
        Me.cmbcategoria.Size = New System.Drawing.Size(309, 21)
        Me.cmbcategoria.TabIndex = 54
        '
        'chkinconv
        '
        Me.chkinconv.AutoSize = True
        Me.chkinconv.Location = New System.Drawing.Point(275, 207)
        Me.chkinconv.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkinconv.Name = "chkinconv"
        Me.chkinconv.Size = New System.Drawing.Size(66, 17)
        Me.chkinconv.TabIndex = 53
        Me.chkinconv.Text = "In.Conv."
        Me.chkinconv.UseVisualStyleBackColor = True
        '
        'chkef
        '
        Me.chkef.AutoSize = True
        Me.chkef.Location = New System.Drawing.Point(82, 207)
        Me.chkef.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkef.Name = "chkef"
        Me.chkef.Size = New System.Drawing.Size(69, 17)
        Me.chkef.TabIndex = 43
        Me.chkef.Text = "E.Freddo"
        Me.chkef.UseVisualStyleBackColor = True
        '
        'chkct
        '
        Me.chkct.AutoSize = True
        Me.chkct.Location = New System.Drawing.Point(204, 207)
        Me.chkct.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkct.Name = "chkct"
        Me.chkct.Size = New System.Drawing.Size(65, 17)
        Me.chkct.TabIndex = 52
        Me.chkct.Text = "Conto/t."
        Me.chkct.UseVisualStyleBackColor = True
        '
        'chkbio
        '
        Me.chkbio.AutoSize = True
        Me.chkbio.Location = New System.Drawing.Point(157, 207)
        Me.chkbio.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkbio.Name = "chkbio"
        Me.chkbio.Size = New System.Drawing.Size(41, 17)
        Me.chkbio.TabIndex = 44
        Me.chkbio.Text = "Bio"
        Me.chkbio.UseVisualStyleBackColor = True
        '
        'chkprimasprem
        '
        Me.chkprimasprem.AutoSize = True
        Me.chkprimasprem.Location = New System.Drawing.Point(7, 207)
        Me.chkprimasprem.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkprimasprem.Name = "chkprimasprem"
        Me.chkprimasprem.Size = New System.Drawing.Size(69, 17)
        Me.chkprimasprem.TabIndex = 42
        Me.chkprimasprem.Text = "P.Sprem."
        Me.chkprimasprem.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Right
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(914, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(24, 688)
        Me.ToolStrip1.TabIndex = 29
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = Global.qualera.My.Resources.Resources._16bin
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(21, 20)
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'id
        '
        Me.id.FillWeight = 20.0!
        Me.id.Frozen = True
        Me.id.HeaderText = "Id"
        Me.id.Name = "id"
        Me.id.Visible = False
        '
        'espsi
        '
        Me.espsi.FillWeight = 10.0!
        Me.espsi.Frozen = True
        Me.espsi.HeaderText = ""
        Me.espsi.Name = "espsi"
        Me.espsi.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.espsi.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.espsi.Width = 35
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
        Me.nop.HeaderText = "N.Sian"
        Me.nop.Name = "nop"
        Me.nop.ReadOnly = True
        Me.nop.Width = 70
        '
        'dtop
        '
        Me.dtop.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle6.Format = "g"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.dtop.DefaultCellStyle = DataGridViewCellStyle6
        Me.dtop.FillWeight = 50.0!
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
        Me.tipodoc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.tipodoc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'magdest
        '
        Me.magdest.HeaderText = "Mag. dest"
        Me.magdest.Name = "magdest"
        Me.magdest.ReadOnly = True
        '
        'ndoc
        '
        Me.ndoc.FillWeight = 30.0!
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
        Me.dtdoc.FillWeight = 40.0!
        Me.dtdoc.HeaderText = "Dt.Doc"
        Me.dtdoc.Name = "dtdoc"
        Me.dtdoc.ReadOnly = True
        '
        'lotto
        '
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
        Me.comm.Width = 200
        '
        'codart
        '
        Me.codart.HeaderText = "Articolo"
        Me.codart.Name = "codart"
        Me.codart.ReadOnly = True
        Me.codart.Width = 200
        '
        'cultivar
        '
        Me.cultivar.HeaderText = "Tipologia"
        Me.cultivar.Name = "cultivar"
        Me.cultivar.ReadOnly = True
        Me.cultivar.Width = 150
        '
        'annata
        '
        Me.annata.FillWeight = 50.0!
        Me.annata.HeaderText = "Annata"
        Me.annata.Name = "annata"
        Me.annata.ReadOnly = True
        Me.annata.Width = 80
        '
        'Carico
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N0"
        Me.Carico.DefaultCellStyle = DataGridViewCellStyle20
        Me.Carico.FillWeight = 50.0!
        Me.Carico.HeaderText = "Carico"
        Me.Carico.Name = "Carico"
        Me.Carico.ReadOnly = True
        Me.Carico.Width = 80
        '
        'Scarico
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N0"
        Me.Scarico.DefaultCellStyle = DataGridViewCellStyle21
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
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.pz.DefaultCellStyle = DataGridViewCellStyle11
        Me.pz.FillWeight = 50.0!
        Me.pz.HeaderText = "Prezzo"
        Me.pz.Name = "pz"
        Me.pz.ReadOnly = True
        Me.pz.Width = 60
        '
        'prezzo
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.Format = "N2"
        Me.prezzo.DefaultCellStyle = DataGridViewCellStyle32
        Me.prezzo.FillWeight = 50.0!
        Me.prezzo.HeaderText = "Recipiente"
        Me.prezzo.Name = "prezzo"
        Me.prezzo.ReadOnly = True
        '
        'ltcf
        '
        Me.ltcf.HeaderText = "Lotto"
        Me.ltcf.Name = "ltcf"
        Me.ltcf.ReadOnly = True
        Me.ltcf.Width = 150
        '
        'anno
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle41.Format = "N0"
        Me.anno.DefaultCellStyle = DataGridViewCellStyle41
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
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle42.Format = "N0"
        Me.nomc.DefaultCellStyle = DataGridViewCellStyle42
        Me.nomc.FillWeight = 60.0!
        Me.nomc.HeaderText = "Giac dopo"
        Me.nomc.Name = "nomc"
        Me.nomc.ReadOnly = True
        Me.nomc.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.nomc.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.nomc.Width = 80
        '
        'um
        '
        Me.um.FillWeight = 40.0!
        Me.um.HeaderText = "Um"
        Me.um.Name = "um"
        Me.um.ReadOnly = True
        Me.um.Width = 36
        '
        'annoes
        '
        Me.annoes.FillWeight = 30.0!
        Me.annoes.HeaderText = "Anno"
        Me.annoes.Name = "annoes"
        Me.annoes.ReadOnly = True
        Me.annoes.Visible = False
        '
        'note
        '
        Me.note.HeaderText = "Note"
        Me.note.Name = "note"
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
        'idopprec
        '
        Me.idopprec.HeaderText = "idopprec"
        Me.idopprec.Name = "idopprec"
        Me.idopprec.Visible = False
        '
        'posn
        '
        Me.posn.HeaderText = "Posizione"
        Me.posn.Name = "posn"
        Me.posn.ReadOnly = True
        '
        'Colli
        '
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Colli.DefaultCellStyle = DataGridViewCellStyle60
        Me.Colli.FillWeight = 30.0!
        Me.Colli.HeaderText = "Colli"
        Me.Colli.Name = "Colli"
        Me.Colli.ReadOnly = True
        '
        'targa
        '
        Me.targa.FillWeight = 40.0!
        Me.targa.HeaderText = "Targa"
        Me.targa.Name = "targa"
        Me.targa.ReadOnly = True
        '
        'fktipodoc
        '
        Me.fktipodoc.HeaderText = "fktipodoc"
        Me.fktipodoc.Name = "fktipodoc"
        Me.fktipodoc.Visible = False
        '
        'idtestata
        '
        Me.idtestata.HeaderText = "idtestata"
        Me.idtestata.Name = "idtestata"
        Me.idtestata.Visible = False
        '
        'rigotestata
        '
        Me.rigotestata.HeaderText = "rigotestata"
        Me.rigotestata.Name = "rigotestata"
        Me.rigotestata.Visible = False
        '
        'fkart
        '
        Me.fkart.HeaderText = "fkart"
        Me.fkart.Name = "fkart"
        Me.fkart.Visible = False
        '
        'fkfdpend
        '
        Me.fkfdpend.HeaderText = "fkfdpend"
        Me.fkfdpend.Name = "fkfdpend"
        Me.fkfdpend.Visible = False
        '
        'fkrgfdpend
        '
        Me.fkrgfdpend.HeaderText = "fkrgfdpend"
        Me.fkrgfdpend.Name = "fkrgfdpend"
        Me.fkrgfdpend.Visible = False
        '
        'fknomcl
        '
        Me.fknomcl.HeaderText = "fknomcl"
        Me.fknomcl.Name = "fknomcl"
        Me.fknomcl.Visible = False
        '
        'idtracciamol
        '
        Me.idtracciamol.HeaderText = "idtracciamol"
        Me.idtracciamol.Name = "idtracciamol"
        Me.idtracciamol.Visible = False
        '
        'sian
        '
        Me.sian.FillWeight = 30.0!
        Me.sian.HeaderText = "Sian"
        Me.sian.Name = "sian"
        Me.sian.ReadOnly = True
        Me.sian.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.sian.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dsauot
        '
        Me.dsauot.HeaderText = "dsauot"
        Me.dsauot.Name = "dsauot"
        Me.dsauot.Visible = False
        '
        'autft
        '
        Me.autft.HeaderText = "autft"
        Me.autft.Name = "autft"
        Me.autft.Visible = False
        '
        'ricv
        '
        Me.ricv.HeaderText = "ricv"
        Me.ricv.Name = "ricv"
        Me.ricv.Visible = False
        '
        'ivato
        '
        Me.ivato.HeaderText = "ivato"
        Me.ivato.Name = "ivato"
        Me.ivato.Visible = False
        '
        'toteuro
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.Format = "N2"
        Me.toteuro.DefaultCellStyle = DataGridViewCellStyle45
        Me.toteuro.FillWeight = 60.0!
        Me.toteuro.HeaderText = "Totale E."
        Me.toteuro.Name = "toteuro"
        Me.toteuro.Width = 90
        '
        'totparz
        '
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle46.Format = "N2"
        Me.totparz.DefaultCellStyle = DataGridViewCellStyle46
        Me.totparz.FillWeight = 70.0!
        Me.totparz.HeaderText = "Saldo E."
        Me.totparz.Name = "totparz"
        '
        'trasp
        '
        Me.trasp.FillWeight = 350.0!
        Me.trasp.HeaderText = "Trasportatore"
        Me.trasp.Name = "trasp"
        Me.trasp.Width = 250
        '
        'dtgrid
        '
        Me.dtgrid.AllowUserToAddRows = False
        Me.dtgrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle49.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle49.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle49
        Me.dtgrid.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dtgrid.BackgroundColor = System.Drawing.Color.White
        Me.dtgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dtgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewLinkColumn1, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewLinkColumn2, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewLinkColumn3, Me.DataGridViewLinkColumn4, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31, Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34, Me.DataGridViewCheckBoxColumn2, Me.DataGridViewTextBoxColumn35, Me.DataGridViewCheckBoxColumn3, Me.DataGridViewCheckBoxColumn4, Me.DataGridViewCheckBoxColumn5, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38, Me.pagato, Me.dspag, Me.idpag, Me.annopag, Me.compprima, Me.compdopo})
        Me.dtgrid.ContextMenuStrip = Me.ContextMenuStrip1
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle59.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle59.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle59.SelectionBackColor = System.Drawing.Color.DarkGray
        DataGridViewCellStyle59.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle59.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dtgrid.DefaultCellStyle = DataGridViewCellStyle59
        Me.dtgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtgrid.GridColor = System.Drawing.Color.Gainsboro
        Me.dtgrid.Location = New System.Drawing.Point(0, 117)
        Me.dtgrid.Margin = New System.Windows.Forms.Padding(2)
        Me.dtgrid.Name = "dtgrid"
        Me.dtgrid.RowHeadersVisible = False
        Me.dtgrid.RowTemplate.Height = 24
        Me.dtgrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtgrid.Size = New System.Drawing.Size(518, 571)
        Me.dtgrid.TabIndex = 21
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.FillWeight = 20.0!
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "Id"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.FillWeight = 10.0!
        Me.DataGridViewCheckBoxColumn1.Frozen = True
        Me.DataGridViewCheckBoxColumn1.HeaderText = ""
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.Width = 35
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.FillWeight = 30.0!
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "N.Op."
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 70
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "d"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewTextBoxColumn3.FillWeight = 30.0!
        Me.DataGridViewTextBoxColumn3.Frozen = True
        Me.DataGridViewTextBoxColumn3.HeaderText = "N.Sian"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Width = 70
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Format = "g"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn4.FillWeight = 50.0!
        Me.DataGridViewTextBoxColumn4.Frozen = True
        Me.DataGridViewTextBoxColumn4.HeaderText = "Data Opz."
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.Frozen = True
        Me.DataGridViewTextBoxColumn5.HeaderText = "Causale"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Width = 150
        '
        'DataGridViewLinkColumn1
        '
        Me.DataGridViewLinkColumn1.Frozen = True
        Me.DataGridViewLinkColumn1.HeaderText = "Tipo doc."
        Me.DataGridViewLinkColumn1.Name = "DataGridViewLinkColumn1"
        Me.DataGridViewLinkColumn1.ReadOnly = True
        Me.DataGridViewLinkColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLinkColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Mag. dest"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.FillWeight = 30.0!
        Me.DataGridViewTextBoxColumn7.HeaderText = "N.Doc"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 60
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle8.Format = "d"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn8.FillWeight = 40.0!
        Me.DataGridViewTextBoxColumn8.HeaderText = "Dt.Doc"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Soggetto"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn9.Width = 250
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Committente"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Width = 200
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Articolo"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Width = 200
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Tipologia"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Width = 150
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.FillWeight = 50.0!
        Me.DataGridViewTextBoxColumn13.HeaderText = "Annata"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 80
        '
        'DataGridViewTextBoxColumn14
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N0"
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn14.FillWeight = 50.0!
        Me.DataGridViewTextBoxColumn14.HeaderText = "Carico"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.Width = 80
        '
        'DataGridViewLinkColumn2
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N0"
        Me.DataGridViewLinkColumn2.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewLinkColumn2.FillWeight = 50.0!
        Me.DataGridViewLinkColumn2.HeaderText = "Scarico"
        Me.DataGridViewLinkColumn2.Name = "DataGridViewLinkColumn2"
        Me.DataGridViewLinkColumn2.ReadOnly = True
        Me.DataGridViewLinkColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLinkColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewLinkColumn2.Width = 80
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn15.FillWeight = 50.0!
        Me.DataGridViewTextBoxColumn15.HeaderText = "Prezzo"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 60
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.Format = "N2"
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn16.FillWeight = 50.0!
        Me.DataGridViewTextBoxColumn16.HeaderText = "Recipiente"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Lotto"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.Width = 150
        '
        'DataGridViewLinkColumn3
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N0"
        Me.DataGridViewLinkColumn3.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewLinkColumn3.FillWeight = 60.0!
        Me.DataGridViewLinkColumn3.HeaderText = "Giac. Prima"
        Me.DataGridViewLinkColumn3.Name = "DataGridViewLinkColumn3"
        Me.DataGridViewLinkColumn3.ReadOnly = True
        Me.DataGridViewLinkColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLinkColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewLinkColumn3.Width = 80
        '
        'DataGridViewLinkColumn4
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N0"
        Me.DataGridViewLinkColumn4.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewLinkColumn4.FillWeight = 60.0!
        Me.DataGridViewLinkColumn4.HeaderText = "Giac dopo"
        Me.DataGridViewLinkColumn4.Name = "DataGridViewLinkColumn4"
        Me.DataGridViewLinkColumn4.ReadOnly = True
        Me.DataGridViewLinkColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLinkColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewLinkColumn4.Width = 80
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.FillWeight = 40.0!
        Me.DataGridViewTextBoxColumn18.HeaderText = "Um"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        Me.DataGridViewTextBoxColumn18.Width = 36
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.FillWeight = 30.0!
        Me.DataGridViewTextBoxColumn19.HeaderText = "Anno"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        Me.DataGridViewTextBoxColumn19.Visible = False
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "Note"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        Me.DataGridViewTextBoxColumn20.Width = 300
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "Blocca"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        Me.DataGridViewTextBoxColumn21.Visible = False
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "fkanag"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        Me.DataGridViewTextBoxColumn22.Visible = False
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "idopprec"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Visible = False
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "Posizione"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'DataGridViewTextBoxColumn25
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle33
        Me.DataGridViewTextBoxColumn25.FillWeight = 30.0!
        Me.DataGridViewTextBoxColumn25.HeaderText = "Colli"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.FillWeight = 40.0!
        Me.DataGridViewTextBoxColumn26.HeaderText = "Targa"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = "fktipodoc"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.Visible = False
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = "idtestata"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Visible = False
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "rigotestata"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.Visible = False
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "fkart"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.Visible = False
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "fkfdpend"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.Visible = False
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.HeaderText = "fkrgfdpend"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        Me.DataGridViewTextBoxColumn32.Visible = False
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.HeaderText = "fknomcl"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        Me.DataGridViewTextBoxColumn33.Visible = False
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.HeaderText = "idtracciamol"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.Visible = False
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.FillWeight = 30.0!
        Me.DataGridViewCheckBoxColumn2.HeaderText = "Sian"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.ReadOnly = True
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.HeaderText = "dsauot"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        Me.DataGridViewTextBoxColumn35.ReadOnly = True
        Me.DataGridViewTextBoxColumn35.Visible = False
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.HeaderText = "autft"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.Visible = False
        '
        'DataGridViewCheckBoxColumn4
        '
        Me.DataGridViewCheckBoxColumn4.HeaderText = "ricv"
        Me.DataGridViewCheckBoxColumn4.Name = "DataGridViewCheckBoxColumn4"
        Me.DataGridViewCheckBoxColumn4.Visible = False
        '
        'DataGridViewCheckBoxColumn5
        '
        Me.DataGridViewCheckBoxColumn5.HeaderText = "ivato"
        Me.DataGridViewCheckBoxColumn5.Name = "DataGridViewCheckBoxColumn5"
        Me.DataGridViewCheckBoxColumn5.Visible = False
        '
        'DataGridViewTextBoxColumn36
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.Format = "N2"
        Me.DataGridViewTextBoxColumn36.DefaultCellStyle = DataGridViewCellStyle47
        Me.DataGridViewTextBoxColumn36.FillWeight = 60.0!
        Me.DataGridViewTextBoxColumn36.HeaderText = "Totale E."
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.ReadOnly = True
        Me.DataGridViewTextBoxColumn36.Width = 90
        '
        'DataGridViewTextBoxColumn37
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle48.Format = "N2"
        Me.DataGridViewTextBoxColumn37.DefaultCellStyle = DataGridViewCellStyle48
        Me.DataGridViewTextBoxColumn37.FillWeight = 70.0!
        Me.DataGridViewTextBoxColumn37.HeaderText = "Saldo E."
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.ReadOnly = True
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.FillWeight = 350.0!
        Me.DataGridViewTextBoxColumn38.HeaderText = "Trasportatore"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.ReadOnly = True
        Me.DataGridViewTextBoxColumn38.Width = 250
        '
        'pagato
        '
        Me.pagato.HeaderText = "pagato"
        Me.pagato.Name = "pagato"
        Me.pagato.Visible = False
        '
        'dspag
        '
        Me.dspag.FillWeight = 300.0!
        Me.dspag.HeaderText = "Pagamento"
        Me.dspag.Name = "dspag"
        Me.dspag.ReadOnly = True
        Me.dspag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dspag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dspag.Width = 300
        '
        'idpag
        '
        Me.idpag.HeaderText = "idpag"
        Me.idpag.Name = "idpag"
        Me.idpag.Visible = False
        '
        'annopag
        '
        Me.annopag.HeaderText = "annopag"
        Me.annopag.Name = "annopag"
        Me.annopag.Visible = False
        '
        'compprima
        '
        Me.compprima.HeaderText = "CPRIMA"
        Me.compprima.Name = "compprima"
        '
        'compdopo
        '
        Me.compdopo.HeaderText = "CDOPO"
        Me.compdopo.Name = "compdopo"
        '
        'view_lista_movimenti_magazzino
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(938, 742)
        Me.Controls.Add(Me.dtgrid)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "view_lista_movimenti_magazzino"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Magazzino"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.dtgriorspsian, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.dtgrid,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
