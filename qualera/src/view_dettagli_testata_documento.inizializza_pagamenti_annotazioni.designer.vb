Partial Class view_dettagli_testata_documento
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(view_dettagli_testata_documento))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        cmbporto.Dock = System.Windows.Forms.DockStyle.Fill
        cmbporto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbporto.FormattingEnabled = True
        cmbporto.Location = New System.Drawing.Point(442, 9)
        cmbporto.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        cmbporto.Name = "cmbporto"
        cmbporto.Size = New System.Drawing.Size(221, 23)
        cmbporto.TabIndex = 39
        TableLayoutPanel2.ColumnCount = 2
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel2.Controls.Add(Me.btnlista_listino, 1, 0)
        TableLayoutPanel2.Controls.Add(Me.btnaggcausale, 0, 0)
        TableLayoutPanel2.Location = New System.Drawing.Point(265, 3)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        TableLayoutPanel2.RowCount = 1
        TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel2.Size = New System.Drawing.Size(99, 37)
        TableLayoutPanel2.TabIndex = 40
        btnlista_listino.Image = CType(resources.GetObject("btnlista_listino.Image"), System.Drawing.Image)
        btnlista_listino.Location = New System.Drawing.Point(51, 3)
        btnlista_listino.Name = "btnlista_listino"
        btnlista_listino.Size = New System.Drawing.Size(42, 30)
        btnlista_listino.TabIndex = 36
        btnlista_listino.UseVisualStyleBackColor = True
        btnlista_listino.Visible = False
        btnaggcausale.Image = CType(resources.GetObject("btnaggcausale.Image"), System.Drawing.Image)
        btnaggcausale.Location = New System.Drawing.Point(3, 3)
        btnaggcausale.Name = "btnaggcausale"
        btnaggcausale.Size = New System.Drawing.Size(42, 30)
        btnaggcausale.TabIndex = 34
        btnaggcausale.UseVisualStyleBackColor = True
        cmbtrasporto.Dock = System.Windows.Forms.DockStyle.Fill
        cmbtrasporto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbtrasporto.FormattingEnabled = True
        cmbtrasporto.Location = New System.Drawing.Point(839, 9)
        cmbtrasporto.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        cmbtrasporto.Name = "cmbtrasporto"
        cmbtrasporto.Size = New System.Drawing.Size(245, 23)
        cmbtrasporto.TabIndex = 47
        TableLayoutPanel5.ColumnCount = 2
        TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel5.Controls.Add(Me.Button5, 1, 0)
        TableLayoutPanel5.Controls.Add(Me.btnaggaspetto, 0, 0)
        TableLayoutPanel5.Location = New System.Drawing.Point(265, 46)
        TableLayoutPanel5.Name = "TableLayoutPanel5"
        TableLayoutPanel5.RowCount = 1
        TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel5.Size = New System.Drawing.Size(99, 37)
        TableLayoutPanel5.TabIndex = 49
        Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Button5.Location = New System.Drawing.Point(51, 3)
        Button5.Name = "Button5"
        Button5.Size = New System.Drawing.Size(42, 30)
        Button5.TabIndex = 36
        Button5.UseVisualStyleBackColor = True
        Button5.Visible = False
        btnaggaspetto.Image = CType(resources.GetObject("btnaggaspetto.Image"), System.Drawing.Image)
        btnaggaspetto.Location = New System.Drawing.Point(3, 3)
        btnaggaspetto.Name = "btnaggaspetto"
        btnaggaspetto.Size = New System.Drawing.Size(42, 30)
        btnaggaspetto.TabIndex = 34
        btnaggaspetto.UseVisualStyleBackColor = True
        Label15.AutoSize = True
        Label15.Dock = System.Windows.Forms.DockStyle.Right
        Label15.Location = New System.Drawing.Point(370, 52)
        Label15.Margin = New System.Windows.Forms.Padding(3, 9, 3, 0)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(66, 41)
        Label15.TabIndex = 50
        Label15.Text = "Data e Ora"
        Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label16.AutoSize = True
        Label16.Dock = System.Windows.Forms.DockStyle.Right
        Label16.Location = New System.Drawing.Point(24, 100)
        Label16.Margin = New System.Windows.Forms.Padding(3, 7, 3, 0)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(31, 32)
        Label16.TabIndex = 52
        Label16.Text = "Colli"
        Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        TableLayoutPanel9.ColumnCount = 4
        TableLayoutPanel1.SetColumnSpan(TableLayoutPanel9, 2)
        TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.80545!))
        TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.19455!))
        TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel9.Controls.Add(Me.txtmot, 2, 0)
        TableLayoutPanel9.Controls.Add(Me.Label23, 0, 0)
        TableLayoutPanel9.Controls.Add(Me.txtrimorchio, 1, 0)
        TableLayoutPanel9.Controls.Add(Me.Button14, 3, 0)
        TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel9.Location = New System.Drawing.Point(839, 46)
        TableLayoutPanel9.Name = "TableLayoutPanel9"
        TableLayoutPanel9.RowCount = 1
        TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel9.Size = New System.Drawing.Size(351, 44)
        TableLayoutPanel9.TabIndex = 53
        txtmot.Dock = System.Windows.Forms.DockStyle.Fill
        txtmot.Location = New System.Drawing.Point(176, 9)
        txtmot.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        txtmot.Name = "txtmot"
        txtmot.Size = New System.Drawing.Size(123, 21)
        txtmot.TabIndex = 3
        Label23.AutoSize = True
        Label23.Dock = System.Windows.Forms.DockStyle.Right
        Label23.Location = New System.Drawing.Point(3, 0)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(39, 44)
        Label23.TabIndex = 0
        Label23.Text = "Targa"
        Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        txtrimorchio.Dock = System.Windows.Forms.DockStyle.Fill
        txtrimorchio.Location = New System.Drawing.Point(48, 9)
        txtrimorchio.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        txtrimorchio.Name = "txtrimorchio"
        txtrimorchio.Size = New System.Drawing.Size(122, 21)
        txtrimorchio.TabIndex = 1
        Button14.Image = CType(resources.GetObject("Button14.Image"), System.Drawing.Image)
        Button14.Location = New System.Drawing.Point(305, 5)
        Button14.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Button14.Name = "Button14"
        Button14.Size = New System.Drawing.Size(42, 30)
        Button14.TabIndex = 4
        Button14.UseVisualStyleBackColor = True
        btntotcoliipeso.Image = CType(resources.GetObject("btntotcoliipeso.Image"), System.Drawing.Image)
        btntotcoliipeso.Location = New System.Drawing.Point(265, 96)
        btntotcoliipeso.Name = "btntotcoliipeso"
        btntotcoliipeso.Size = New System.Drawing.Size(42, 30)
        btntotcoliipeso.TabIndex = 54
        btntotcoliipeso.UseVisualStyleBackColor = True
        TabPage3.Controls.Add(Me.TableLayoutPanel13)
        TabPage3.Controls.Add(Me.TableLayoutPanel12)
        TabPage3.Location = New System.Drawing.Point(4, 24)
        TabPage3.Name = "TabPage3"
        TabPage3.Padding = New System.Windows.Forms.Padding(3)
        TabPage3.Size = New System.Drawing.Size(1199, 412)
        TabPage3.TabIndex = 2
        TabPage3.Text = "Pagamento"
        TabPage3.UseVisualStyleBackColor = True
        TableLayoutPanel13.ColumnCount = 3
        TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 621.0!))
        TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 83.0!))
        TableLayoutPanel13.Controls.Add(Me.ToolStrip3, 0, 0)
        TableLayoutPanel13.Controls.Add(Me.dtgridpag, 0, 1)
        TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel13.Location = New System.Drawing.Point(3, 89)
        TableLayoutPanel13.Name = "TableLayoutPanel13"
        TableLayoutPanel13.RowCount = 2
        TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel13.Size = New System.Drawing.Size(1193, 320)
        TableLayoutPanel13.TabIndex = 44
        TableLayoutPanel13.SetColumnSpan(ToolStrip3, 3)
        ToolStrip3.Dock = System.Windows.Forms.DockStyle.Fill
        ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnuovopag, Me.btneliminapag, Me.ToolStripSeparator6, Me.ToolStripButton7, Me.ToolStripSeparator9, Me.ToolStripButton11})
        ToolStrip3.Location = New System.Drawing.Point(0, 0)
        ToolStrip3.Name = "ToolStrip3"
        ToolStrip3.Size = New System.Drawing.Size(1193, 70)
        ToolStrip3.TabIndex = 0
        ToolStrip3.Text = "ToolStrip3"
        btnnuovopag.Image = CType(resources.GetObject("btnnuovopag.Image"), System.Drawing.Image)
        btnnuovopag.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        btnnuovopag.ImageTransparentColor = System.Drawing.Color.Magenta
        btnnuovopag.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        btnnuovopag.Name = "btnnuovopag"
        btnnuovopag.Size = New System.Drawing.Size(52, 67)
        btnnuovopag.Text = "Nuovo"
        btnnuovopag.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        btneliminapag.Image = CType(resources.GetObject("btneliminapag.Image"), System.Drawing.Image)
        btneliminapag.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        btneliminapag.ImageTransparentColor = System.Drawing.Color.Magenta
        btneliminapag.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        btneliminapag.Name = "btneliminapag"
        btneliminapag.Size = New System.Drawing.Size(52, 67)
        btneliminapag.Text = "Elimina"
        btneliminapag.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        ToolStripSeparator6.Name = "ToolStripSeparator6"
        ToolStripSeparator6.Size = New System.Drawing.Size(6, 70)
        ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        ToolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton7.Name = "ToolStripButton7"
        ToolStripButton7.Size = New System.Drawing.Size(52, 67)
        ToolStripButton7.Text = "Stampa"
        ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        ToolStripSeparator9.Name = "ToolStripSeparator9"
        ToolStripSeparator9.Size = New System.Drawing.Size(6, 70)
        ToolStripButton11.Image = My.Resources.Resources.importa
        ToolStripButton11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton11.Name = "ToolStripButton11"
        ToolStripButton11.Size = New System.Drawing.Size(52, 67)
        ToolStripButton11.Text = "Risorsa"
        ToolStripButton11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        dtgridpag.AllowUserToAddRows = False
        dtgridpag.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dtgridpag.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        dtgridpag.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        dtgridpag.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        dtgridpag.BackgroundColor = System.Drawing.Color.White
        dtgridpag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        dtgridpag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.scadenza, Me.saldata, Me.rata, Me.salda, Me.modalita, Me.risorsa, Me.commento, Me.fkrisorsa})
        TableLayoutPanel13.SetColumnSpan(dtgridpag, 2)
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        dtgridpag.DefaultCellStyle = DataGridViewCellStyle17
        dtgridpag.Dock = System.Windows.Forms.DockStyle.Fill
        dtgridpag.GridColor = System.Drawing.SystemColors.Control
        dtgridpag.Location = New System.Drawing.Point(3, 72)
        dtgridpag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        dtgridpag.Name = "dtgridpag"
        dtgridpag.RowHeadersVisible = False
        dtgridpag.RowTemplate.Height = 24
        dtgridpag.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        dtgridpag.Size = New System.Drawing.Size(1104, 246)
        dtgridpag.TabIndex = 43
        id.HeaderText = "id"
        id.Name = "id"
        id.Visible = False
        DataGridViewCellStyle18.Format = "d"
        scadenza.DefaultCellStyle = DataGridViewCellStyle18
        scadenza.FillWeight = 60.0!
        scadenza.HeaderText = "Scadenza"
        scadenza.Name = "scadenza"
        scadenza.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        scadenza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        DataGridViewCellStyle19.Format = "d"
        DataGridViewCellStyle19.NullValue = Nothing
        saldata.DefaultCellStyle = DataGridViewCellStyle19
        saldata.FillWeight = 60.0!
        saldata.HeaderText = "Saldata"
        saldata.Name = "saldata"
        saldata.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        saldata.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.NullValue = Nothing
        rata.DefaultCellStyle = DataGridViewCellStyle20
        rata.HeaderText = "Rata"
        rata.Name = "rata"
        salda.FillWeight = 60.0!
        salda.HeaderText = "Salda"
        salda.Name = "salda"
        salda.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        salda.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        modalita.HeaderText = "Modalità"
        modalita.Items.AddRange(New Object() {"", "Contanti", "Assegno", "Assegno circolare", "Contanti presso Tesoreria", "Bonifico", "Vaglia cambiario", "Bollettino bancario", "Carta di pagamento", "RID", "RID utenze", "RID veloce", "Riba", "MAV", "Quietanza erario", "Giroconto su conti di contabilità speciale", "Domiciliazione bancaria", "Domiciliazione postale", "Bollettino di c/c postale", "SEPA Direct Debit", "SEPA Direct Debit CORE", "SEPA Direct Debit B2B", "Trattenuta su somme già riscosse", "PagoPA"})
        modalita.Name = "modalita"
        modalita.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        modalita.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        risorsa.HeaderText = "Risorsa"
        risorsa.Name = "risorsa"
        risorsa.ReadOnly = True
        commento.FillWeight = 250.0!
        commento.HeaderText = "Commento"
        commento.Name = "commento"
        fkrisorsa.HeaderText = "fkrisorsa"
        fkrisorsa.Name = "fkrisorsa"
        fkrisorsa.Visible = False
        TableLayoutPanel12.ColumnCount = 4
        TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 681.0!))
        TableLayoutPanel12.Controls.Add(Me.Label25, 0, 0)
        TableLayoutPanel12.Controls.Add(Me.Label19, 0, 1)
        TableLayoutPanel12.Controls.Add(Me.btnaggbanca, 2, 0)
        TableLayoutPanel12.Controls.Add(Me.cmbpagamenti, 1, 1)
        TableLayoutPanel12.Controls.Add(Me.btnaggtppag, 2, 1)
        TableLayoutPanel12.Controls.Add(Me.cmbbanca, 1, 0)
        TableLayoutPanel12.Dock = System.Windows.Forms.DockStyle.Top
        TableLayoutPanel12.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel12.Name = "TableLayoutPanel12"
        TableLayoutPanel12.RowCount = 2
        TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel12.Size = New System.Drawing.Size(1193, 86)
        TableLayoutPanel12.TabIndex = 43
        Label25.AutoSize = True
        Label25.Dock = System.Windows.Forms.DockStyle.Right
        Label25.Location = New System.Drawing.Point(28, 0)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(42, 43)
        Label25.TabIndex = 39
        Label25.Text = "Banca"
        Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        Label19.AutoSize = True
        Label19.Dock = System.Windows.Forms.DockStyle.Right
        Label19.Location = New System.Drawing.Point(3, 43)
        Label19.Name = "Label19"
        Label19.Size = New System.Drawing.Size(67, 43)
        Label19.TabIndex = 20
        Label19.Text = "Pagamenti"
        Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        btnaggbanca.Image = CType(resources.GetObject("btnaggbanca.Image"), System.Drawing.Image)
        btnaggbanca.Location = New System.Drawing.Point(467, 3)
        btnaggbanca.Name = "btnaggbanca"
        btnaggbanca.Size = New System.Drawing.Size(42, 30)
        btnaggbanca.TabIndex = 41
        btnaggbanca.UseVisualStyleBackColor = True
        cmbpagamenti.Dock = System.Windows.Forms.DockStyle.Fill
        cmbpagamenti.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbpagamenti.FormattingEnabled = True
        cmbpagamenti.Location = New System.Drawing.Point(76, 46)
        cmbpagamenti.Name = "cmbpagamenti"
        cmbpagamenti.Size = New System.Drawing.Size(385, 23)
        cmbpagamenti.TabIndex = 21
        btnaggtppag.Image = CType(resources.GetObject("btnaggtppag.Image"), System.Drawing.Image)
        btnaggtppag.Location = New System.Drawing.Point(467, 46)
        btnaggtppag.Name = "btnaggtppag"
        btnaggtppag.Size = New System.Drawing.Size(42, 30)
        btnaggtppag.TabIndex = 37
        btnaggtppag.UseVisualStyleBackColor = True
        cmbbanca.Dock = System.Windows.Forms.DockStyle.Fill
        cmbbanca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cmbbanca.FormattingEnabled = True
        cmbbanca.Location = New System.Drawing.Point(76, 3)
        cmbbanca.Name = "cmbbanca"
        cmbbanca.Size = New System.Drawing.Size(385, 23)
        cmbbanca.TabIndex = 40
        TabPage4.Controls.Add(Me.TableLayoutPanel15)
        TabPage4.Controls.Add(Me.TableLayoutPanel14)
        TabPage4.Location = New System.Drawing.Point(4, 24)
        TabPage4.Name = "TabPage4"
        TabPage4.Padding = New System.Windows.Forms.Padding(3)
        TabPage4.Size = New System.Drawing.Size(1199, 412)
        TabPage4.TabIndex = 3
        TabPage4.Text = "Annotazioni"
        TabPage4.UseVisualStyleBackColor = True
        TableLayoutPanel15.ColumnCount = 3
        TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 46.06643!))
        TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 53.93357!))
        TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel15.Controls.Add(Me.Label31, 0, 0)
        TableLayoutPanel15.Controls.Add(Me.txtpos, 0, 1)
        TableLayoutPanel15.Controls.Add(Me.Button2, 2, 1)
        TableLayoutPanel15.Controls.Add(Me.Label30, 1, 0)
        TableLayoutPanel15.Controls.Add(Me.txttrasb, 1, 1)
        TableLayoutPanel15.Controls.Add(Me.Label10, 1, 2)
        TableLayoutPanel15.Controls.Add(Me.txtannotazionecontratto, 1, 3)
        TableLayoutPanel15.Controls.Add(Me.Label40, 0, 2)
        TableLayoutPanel15.Controls.Add(Me.TableLayoutPanel18, 0, 3)
        TableLayoutPanel15.Controls.Add(Me.Panel4, 0, 4)
        TableLayoutPanel15.Dock = System.Windows.Forms.DockStyle.Top
        TableLayoutPanel15.Location = New System.Drawing.Point(3, 203)
        TableLayoutPanel15.Name = "TableLayoutPanel15"
        TableLayoutPanel15.RowCount = 5
        TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 46.0!))
        TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 51.0!))
        TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        TableLayoutPanel15.Size = New System.Drawing.Size(1193, 169)
        TableLayoutPanel15.TabIndex = 97
        Label31.AutoSize = True
        Label31.Location = New System.Drawing.Point(3, 6)
        Label31.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(61, 15)
        Label31.TabIndex = 87
        Label31.Text = "Posizione"
        Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        txtpos.Dock = System.Windows.Forms.DockStyle.Fill
        txtpos.Location = New System.Drawing.Point(3, 24)
        txtpos.MaxLength = 20
        txtpos.Name = "txtpos"
        txtpos.Size = New System.Drawing.Size(521, 21)
        txtpos.TabIndex = 3
        Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Button2.Location = New System.Drawing.Point(1147, 24)
        Button2.Name = "Button2"
        Button2.Size = New System.Drawing.Size(42, 30)
        Button2.TabIndex = 91
        Button2.UseVisualStyleBackColor = True
        Label30.AutoSize = True
        Label30.Location = New System.Drawing.Point(530, 6)
        Label30.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Label30.Name = "Label30"
        Label30.Size = New System.Drawing.Size(111, 15)
        Label30.TabIndex = 89
        Label30.Text = "Notifica spedizione"
        Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        txttrasb.Dock = System.Windows.Forms.DockStyle.Fill
        txttrasb.Location = New System.Drawing.Point(530, 24)
        txttrasb.MaxLength = 250
        txttrasb.Multiline = True
        txttrasb.Name = "txttrasb"
        txttrasb.Size = New System.Drawing.Size(611, 40)
        txttrasb.TabIndex = 4
        Label10.AutoSize = True
        Label10.Location = New System.Drawing.Point(530, 73)
        Label10.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(195, 14)
        Label10.TabIndex = 92
        Label10.Text = "Annotazione per contratto di carico"
        Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        txtannotazionecontratto.Dock = System.Windows.Forms.DockStyle.Fill
        txtannotazionecontratto.Location = New System.Drawing.Point(530, 90)
        txtannotazionecontratto.Multiline = True
        txtannotazionecontratto.Name = "txtannotazionecontratto"
        txtannotazionecontratto.Size = New System.Drawing.Size(611, 45)
        txtannotazionecontratto.TabIndex = 93
        Label40.AutoSize = True
        Label40.Location = New System.Drawing.Point(3, 73)
        Label40.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(127, 14)
        Label40.TabIndex = 94
        Label40.Text = "Annotazione per CMR"
        Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        TableLayoutPanel18.ColumnCount = 2
        TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel18.Controls.Add(Me.btnaggironacmr, 1, 0)
        TableLayoutPanel18.Controls.Add(Me.txtcmr, 0, 0)
        TableLayoutPanel18.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel18.Location = New System.Drawing.Point(3, 90)
        TableLayoutPanel18.Name = "TableLayoutPanel18"
        TableLayoutPanel18.RowCount = 1
        TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel18.Size = New System.Drawing.Size(521, 45)
        TableLayoutPanel18.TabIndex = 95
        btnaggironacmr.Image = CType(resources.GetObject("btnaggironacmr.Image"), System.Drawing.Image)
        btnaggironacmr.Location = New System.Drawing.Point(476, 3)
        btnaggironacmr.Name = "btnaggironacmr"
        btnaggironacmr.Size = New System.Drawing.Size(42, 30)
        btnaggironacmr.TabIndex = 92
        btnaggironacmr.UseVisualStyleBackColor = True
        txtcmr.Dock = System.Windows.Forms.DockStyle.Fill
        txtcmr.Location = New System.Drawing.Point(3, 3)
        txtcmr.Multiline = True
        txtcmr.Name = "txtcmr"
        txtcmr.Size = New System.Drawing.Size(467, 39)
        txtcmr.TabIndex = 95
        Panel4.Controls.Add(Me.txtluogopartz)
        Panel4.Controls.Add(Me.Label76)
        Panel4.Location = New System.Drawing.Point(3, 141)
        Panel4.Name = "Panel4"
        Panel4.Size = New System.Drawing.Size(518, 25)
        Panel4.TabIndex = 96
        txtluogopartz.Location = New System.Drawing.Point(115, 1)
        txtluogopartz.Name = "txtluogopartz"
        txtluogopartz.Size = New System.Drawing.Size(401, 21)
        txtluogopartz.TabIndex = 1
        Label76.AutoSize = True
        Label76.Location = New System.Drawing.Point(3, 0)
        Label76.Name = "Label76"
        Label76.Size = New System.Drawing.Size(106, 15)
        Label76.TabIndex = 0
        Label76.Text = "Luogo di partenza"
        TableLayoutPanel14.ColumnCount = 3
        TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel22, 0, 1)
        TableLayoutPanel14.Controls.Add(Me.Button9, 2, 5)
        TableLayoutPanel14.Controls.Add(Me.Button8, 2, 1)
        TableLayoutPanel14.Controls.Add(Me.Label57, 1, 0)
        TableLayoutPanel14.Controls.Add(Me.txtfilefe, 1, 1)
        TableLayoutPanel14.Controls.Add(Me.Label20, 0, 2)
        TableLayoutPanel14.Controls.Add(Me.txtannotazionedoc, 0, 3)
        TableLayoutPanel14.Controls.Add(Me.txtannotazioneanagrafica, 0, 5)
        TableLayoutPanel14.Controls.Add(Me.Label21, 0, 4)
        TableLayoutPanel14.Controls.Add(Me.Label32, 0, 0)
        TableLayoutPanel14.Dock = System.Windows.Forms.DockStyle.Top
        TableLayoutPanel14.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel14.Name = "TableLayoutPanel14"
        TableLayoutPanel14.RowCount = 6
        TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel14.Size = New System.Drawing.Size(1193, 200)
        TableLayoutPanel14.TabIndex = 96
        TableLayoutPanel22.ColumnCount = 2
        TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel22.Controls.Add(Me.txtdest, 0, 0)
        TableLayoutPanel22.Controls.Add(Me.Button11, 1, 0)
        TableLayoutPanel22.Dock = System.Windows.Forms.DockStyle.Fill
        TableLayoutPanel22.Location = New System.Drawing.Point(3, 24)
        TableLayoutPanel22.Name = "TableLayoutPanel22"
        TableLayoutPanel22.RowCount = 1
        TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel22.Size = New System.Drawing.Size(566, 31)
        TableLayoutPanel22.TabIndex = 54
        txtdest.Dock = System.Windows.Forms.DockStyle.Fill
        txtdest.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtdest.Location = New System.Drawing.Point(3, 3)
        txtdest.MaxLength = 250
        txtdest.Name = "txtdest"
        txtdest.Size = New System.Drawing.Size(513, 21)
        txtdest.TabIndex = 0
        Button11.Image = CType(resources.GetObject("Button11.Image"), System.Drawing.Image)
        Button11.Location = New System.Drawing.Point(522, 3)
        Button11.Name = "Button11"
        Button11.Size = New System.Drawing.Size(41, 25)
        Button11.TabIndex = 1
        Button11.UseVisualStyleBackColor = True
        Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Button9.Location = New System.Drawing.Point(1147, 151)
        Button9.Name = "Button9"
        Button9.Size = New System.Drawing.Size(42, 30)
        Button9.TabIndex = 95
        Button9.UseVisualStyleBackColor = True
        Button8.Location = New System.Drawing.Point(1147, 24)
        Button8.Name = "Button8"
        Button8.Size = New System.Drawing.Size(33, 24)
        Button8.TabIndex = 94
        Button8.Text = "...."
        Button8.UseVisualStyleBackColor = True
        Label57.AutoSize = True
        Label57.Location = New System.Drawing.Point(575, 6)
        Label57.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(198, 15)
        Label57.TabIndex = 93
        Label57.Text = "Allega file pdf per fattura elettronica"
        txtfilefe.Dock = System.Windows.Forms.DockStyle.Fill
        txtfilefe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtfilefe.Location = New System.Drawing.Point(575, 24)
        txtfilefe.Name = "txtfilefe"
        txtfilefe.ReadOnly = True
        txtfilefe.Size = New System.Drawing.Size(566, 21)
        txtfilefe.TabIndex = 92
        Label20.AutoSize = True
        Label20.Location = New System.Drawing.Point(3, 64)
        Label20.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Label20.Name = "Label20"
        Label20.Size = New System.Drawing.Size(140, 15)
        Label20.TabIndex = 23
        Label20.Text = "Annotazione documento"
        TableLayoutPanel14.SetColumnSpan(txtannotazionedoc, 2)
        txtannotazionedoc.Dock = System.Windows.Forms.DockStyle.Fill
        txtannotazionedoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtannotazionedoc.Location = New System.Drawing.Point(3, 82)
        txtannotazionedoc.Multiline = True
        txtannotazionedoc.Name = "txtannotazionedoc"
        txtannotazionedoc.Size = New System.Drawing.Size(1138, 42)
        txtannotazionedoc.TabIndex = 1
        TableLayoutPanel14.SetColumnSpan(txtannotazioneanagrafica, 2)
        txtannotazioneanagrafica.Dock = System.Windows.Forms.DockStyle.Fill
        txtannotazioneanagrafica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtannotazioneanagrafica.Location = New System.Drawing.Point(3, 151)
        txtannotazioneanagrafica.MaxLength = 200
        txtannotazioneanagrafica.Multiline = True
        txtannotazioneanagrafica.Name = "txtannotazioneanagrafica"
        txtannotazioneanagrafica.Size = New System.Drawing.Size(1138, 46)
        txtannotazioneanagrafica.TabIndex = 2
        Label21.AutoSize = True
        Label21.Location = New System.Drawing.Point(3, 133)
        Label21.Margin = New System.Windows.Forms.Padding(3, 6, 3, 0)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(103, 15)
        Label21.TabIndex = 25
        Label21.Text = "Causale (D.I ecc.)"
        Label32.AutoSize = True
        Label32.Location = New System.Drawing.Point(3, 0)
        Label32.Name = "Label32"
        Label32.Size = New System.Drawing.Size(138, 15)
        Label32.TabIndex = 96
        Label32.Text = "Destinazione aggiuntiva"
        TabPage5.Controls.Add(Me.TableLayoutPanel16)
        TabPage5.Controls.Add(Me.chkaggio)
        TabPage5.Location = New System.Drawing.Point(4, 24)
        TabPage5.Name = "TabPage5"
        TabPage5.Padding = New System.Windows.Forms.Padding(3)
        TabPage5.Size = New System.Drawing.Size(1199, 412)
        TabPage5.TabIndex = 4
        TabPage5.Text = "Dati anagrafici"
        TabPage5.UseVisualStyleBackColor = True
        TableLayoutPanel16.ColumnCount = 7
        TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.888!))
        TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 41.47551!))
        TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.32471!))
        TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.31178!))
        TableLayoutPanel16.Controls.Add(Me.Label33, 0, 0)
        TableLayoutPanel16.Controls.Add(Me.Label56, 0, 6)
        TableLayoutPanel16.Controls.Add(Me.txtprovdest, 5, 9)
        TableLayoutPanel16.Controls.Add(Me.txtdenominazione, 1, 0)
        TableLayoutPanel16.Controls.Add(Me.Label41, 4, 9)
        TableLayoutPanel16.Controls.Add(Me.Label34, 0, 1)
        TableLayoutPanel16.Controls.Add(Me.txtcittadest, 3, 9)
        TableLayoutPanel16.Controls.Add(Me.txtindirizzo, 1, 1)
        TableLayoutPanel16.Controls.Add(Me.Label42, 2, 9)
        TableLayoutPanel16.Controls.Add(Me.Label35, 0, 2)
        TableLayoutPanel16.Controls.Add(Me.txtcapdest, 1, 9)
        TableLayoutPanel16.Controls.Add(Me.txtcap, 1, 2)
        TableLayoutPanel16.Controls.Add(Me.Label43, 0, 9)
        TableLayoutPanel16.Controls.Add(Me.Label36, 2, 2)
        TableLayoutPanel16.Controls.Add(Me.txtinddest, 1, 8)
        TableLayoutPanel16.Controls.Add(Me.txtcitta, 3, 2)
        TableLayoutPanel16.Controls.Add(Me.Label44, 0, 8)
        TableLayoutPanel16.Controls.Add(Me.Label37, 4, 2)
        TableLayoutPanel16.Controls.Add(Me.txtdendest, 1, 7)
        TableLayoutPanel16.Controls.Add(Me.txtprov, 5, 2)
        TableLayoutPanel16.Controls.Add(Me.Label45, 0, 7)
        TableLayoutPanel16.Controls.Add(Me.Label38, 0, 3)
        TableLayoutPanel16.Controls.Add(Me.cmbindagg, 1, 6)
        TableLayoutPanel16.Controls.Add(Me.txtpiva, 1, 3)
        TableLayoutPanel16.Controls.Add(Me.Label39, 0, 4)
        TableLayoutPanel16.Controls.Add(Me.txtcodfisc, 1, 4)
        TableLayoutPanel16.Controls.Add(Me.Label26, 0, 5)
        TableLayoutPanel16.Controls.Add(Me.Button3, 5, 5)
        TableLayoutPanel16.Controls.Add(Me.txtagente, 1, 5)
        TableLayoutPanel16.Controls.Add(Me.Label65, 6, 0)
        TableLayoutPanel16.Controls.Add(Me.txtcontatti, 6, 1)
        TableLayoutPanel16.Controls.Add(Me.Label68, 6, 4)
        TableLayoutPanel16.Controls.Add(Me.TableLayoutPanel23, 6, 5)
        TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Top
        TableLayoutPanel16.Location = New System.Drawing.Point(3, 3)
        TableLayoutPanel16.Name = "TableLayoutPanel16"
        TableLayoutPanel16.RowCount = 11
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle())
        TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        TableLayoutPanel16.Size = New System.Drawing.Size(1193, 363)
        TableLayoutPanel16.TabIndex = 79
        Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Label33.Location = New System.Drawing.Point(3, 0)
        Label33.Name = "Label33"
        Label33.Size = New System.Drawing.Size(96, 30)
        Label33.TabIndex = 50
        Label33.Text = "Denominaz."
        Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Label56.Dock = System.Windows.Forms.DockStyle.Fill
        Label56.Location = New System.Drawing.Point(3, 196)
        Label56.Name = "Label56"
        Label56.Size = New System.Drawing.Size(96, 32)
        Label56.TabIndex = 78
        Label56.Text = "Tipo Dest."
        Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        txtprovdest.Dock = System.Windows.Forms.DockStyle.Fill
        txtprovdest.Location = New System.Drawing.Point(722, 291)
        txtprovdest.Name = "txtprovdest"
        txtprovdest.Size = New System.Drawing.Size(129, 21)
        txtprovdest.TabIndex = 70
        TableLayoutPanel16.SetColumnSpan(txtdenominazione, 5)
        txtdenominazione.Dock = System.Windows.Forms.DockStyle.Fill
        txtdenominazione.Location = New System.Drawing.Point(105, 3)
        txtdenominazione.Name = "txtdenominazione"
        txtdenominazione.Size = New System.Drawing.Size(746, 21)
        txtdenominazione.TabIndex = 48
        Label41.AutoSize = True
        Label41.Location = New System.Drawing.Point(682, 288)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(34, 15)
        Label41.TabIndex = 73
        Label41.Text = "Prov."
        Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Label34.Location = New System.Drawing.Point(3, 30)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(96, 30)
        Label34.TabIndex = 52
        Label34.Text = "Indirizzo"
        Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        txtcittadest.Dock = System.Windows.Forms.DockStyle.Fill
        txtcittadest.Location = New System.Drawing.Point(262, 291)
        txtcittadest.Name = "txtcittadest"
        txtcittadest.Size = New System.Drawing.Size(414, 21)
        txtcittadest.TabIndex = 69
        TableLayoutPanel16.SetColumnSpan(txtindirizzo, 5)
        txtindirizzo.Dock = System.Windows.Forms.DockStyle.Fill
        txtindirizzo.Location = New System.Drawing.Point(105, 33)
        txtindirizzo.Name = "txtindirizzo"
        txtindirizzo.Size = New System.Drawing.Size(746, 21)
        txtindirizzo.TabIndex = 49
        Label42.AutoSize = True
        Label42.Location = New System.Drawing.Point(225, 288)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(31, 15)
        Label42.TabIndex = 72
        Label42.Text = "Città"
        Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Label35.Location = New System.Drawing.Point(3, 60)
        Label35.Name = "Label35"
        Label35.Size = New System.Drawing.Size(96, 30)
        Label35.TabIndex = 55
        Label35.Text = "Cap"
        Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        txtcapdest.Dock = System.Windows.Forms.DockStyle.Fill
        txtcapdest.Location = New System.Drawing.Point(105, 291)
        txtcapdest.Name = "txtcapdest"
        txtcapdest.Size = New System.Drawing.Size(114, 21)
        txtcapdest.TabIndex = 67
        txtcap.Dock = System.Windows.Forms.DockStyle.Fill
        txtcap.Location = New System.Drawing.Point(105, 63)
        txtcap.Name = "txtcap"
        txtcap.Size = New System.Drawing.Size(114, 21)
        txtcap.TabIndex = 51
        Label43.Dock = System.Windows.Forms.DockStyle.Fill
        Label43.Location = New System.Drawing.Point(3, 288)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(96, 30)
        Label43.TabIndex = 71
        Label43.Text = "Cap"
        Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Label36.AutoSize = True
        Label36.Location = New System.Drawing.Point(225, 60)
        Label36.Name = "Label36"
        Label36.Size = New System.Drawing.Size(31, 15)
        Label36.TabIndex = 56
        Label36.Text = "Città"
        Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        TableLayoutPanel16.SetColumnSpan(txtinddest, 5)
    End Sub
End Class
